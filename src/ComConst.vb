''' <summary>
''' Holds shared display constants and a small HTML builder for contact history. MsgBox style
''' combinations, web endpoint addresses, numeric format strings and fixed background colours are
''' read by other code and keep no state. ContactHtml's string pieces fit together into one page: a
''' HEADER (stylesheet and opening body), MAIN filled with seven values, which ends by opening a
''' bordered div, then one BODY block per entry from CreateDetailHtml, and finally FOOTER, which
''' closes that div and the page. Entries alternate between two background classes according to the
''' count the caller passes in.
''' </summary>
Public Module ComConst

#Region "MsgBox style const"
    Public Class MStyle
        Public Const information As MsgBoxStyle = MsgBoxStyle.Information
        ''' <summary>
        ''' Or-ing the two flags gives a box with both Yes and No buttons and a question icon. The
        ''' other three styles show an icon with the default OK button only.
        ''' </summary>
        Public Const Question As MsgBoxStyle = MsgBoxStyle.YesNo Or MsgBoxStyle.Question
        Public Const Exclamation As MsgBoxStyle = MsgBoxStyle.Exclamation
        Public Const Critical As MsgBoxStyle = MsgBoxStyle.Critical
    End Class
#End Region

#Region "URL"
    Public Class ApplicationUrl
        ''' <summary>
        ''' Kept private and joined into the endpoint constants at compile time, so changing it
        ''' moves every server-side endpoint below at once. The three vendor page links do not use
        ''' it.
        ''' </summary>
        Private Const HEADER As String = "http://www.update-site.example/PRODUCTS/CustomerManager/"
        Public Const BUY_LICENSE As String = "http://www.vendor-site.example/products/customer/license.html"
        Public Const DOWNLOAD_APP As String = "http://www.vendor-site.example/products/customer/download.html"
        Public Const PRODUCT_PAGE As String = "http://www.vendor-site.example/products/customer/"
        Public Const UPDATE_CHECK As String = HEADER & "upd/upd_check.php"
        Public Const GET_SERIAL As String = HEADER & "upd/seri_check.php"
        Public Const REGIST_LICENSE As String = HEADER & "upd/license_check.php"
        Public Const RELEASE_LICENSE As String = HEADER & "upd/license_reset.php"
        Public Const ERROR_REPORT As String = HEADER & "err/report.php"
        Public Const HOLIDAY_URL As String = HEADER & "upd/holiday_list.php"
        Public Const RELEASE_INFO As String = HEADER & "upd/release.php"
    End Class
#End Region

#Region "Employee auth"
#End Region

#Region "TextBox format"
    ''' <summary>
    ''' These are standard .NET numeric format strings. N0 gives group separators and no decimals,
    ''' so 1234.5 becomes "1,235". C0 and C2 use the current culture's currency symbol with zero and
    ''' two decimals.
    ''' </summary>
    Public Const NUMBER_FORMAT As String = "N0"
    Public Const MONEY_FORMAT As String = "C0"
    Public Const COST_FORMAT As String = "C2"
#End Region

#Region "Color"
    ''' <summary>
    ''' Each getter builds a new Color from fixed RGB values on every call. Holiday and Sunday
    ''' return the same pinkish shade, while Saturday is bluish.
    ''' </summary>
    Public Class MyColor
        Public Shared ReadOnly Property Holiday() As Color
            Get
                Return Color.FromArgb(255, 224, 224)
            End Get
        End Property
        Public Shared ReadOnly Property Sunday() As Color
            Get
                Return Color.FromArgb(255, 224, 224)
            End Get
        End Property
        Public Shared ReadOnly Property Saturday() As Color
            Get
                Return Color.FromArgb(224, 224, 255)
            End Get
        End Property
        Public Shared ReadOnly Property Everyday() As Color
            Get
                Return Color.White
            End Get
        End Property

        Public Shared ReadOnly Property Mine() As Color
            Get
                Return Color.FromArgb(224, 240, 255)
            End Get
        End Property

        ''' <summary>
        ''' A stronger blue than Mine, for the same kind of row when it is selected.
        ''' </summary>
        Public Shared ReadOnly Property SelectionMine() As Color
            Get
                Return Color.FromArgb(144, 176, 255)
            End Get
        End Property
    End Class

#Region "Form color"
    ''' <summary>
    ''' Colours come in pairs, a base colour and a Selection variant. No channel of a Selection
    ''' variant is higher than in its base, so every selected state looks the same or darker. For
    ''' example, Contact 255,224,224 becomes 224,192,192.
    ''' </summary>
    Public Class FormColor
        Public Shared ReadOnly Property ContactColor() As Color
            Get
                Return Color.FromArgb(255, 224, 224)
            End Get
        End Property
        Public Shared ReadOnly Property SelectionContactColor() As Color
            Get
                Return Color.FromArgb(224, 192, 192)
            End Get
        End Property
        Public Shared ReadOnly Property ScheduleColor() As Color
            Get
                Return Color.FromArgb(255, 255, 224)
            End Get
        End Property
        Public Shared ReadOnly Property SelectionScheduleColor() As Color
            Get
                Return Color.FromArgb(224, 224, 192)
            End Get
        End Property
        Public Shared ReadOnly Property EventColor() As Color
            Get
                Return Color.FromArgb(192, 224, 255)
            End Get
        End Property
        Public Shared ReadOnly Property SelectionEventColor() As Color
            Get
                Return Color.FromArgb(160, 192, 255)
            End Get
        End Property
        Public Shared ReadOnly Property DailyReportColor() As Color
            Get
                Return Color.FromArgb(224, 255, 224)
            End Get
        End Property
        Public Shared ReadOnly Property SelectionDailyReportColor() As Color
            Get
                Return Color.FromArgb(192, 224, 192)
            End Get
        End Property
        Public Shared ReadOnly Property ProjectColor() As Color
            Get
                Return Color.FromArgb(255, 224, 192)
            End Get
        End Property
        Public Shared ReadOnly Property SelectionProjectColor() As Color
            Get
                Return Color.FromArgb(224, 192, 176)
            End Get
        End Property
        Public Shared ReadOnly Property ProjectCommentColor() As Color
            Get
                Return Color.FromArgb(255, 192, 224)
            End Get
        End Property
        Public Shared ReadOnly Property SelectionProjectCommentColor() As Color
            Get
                Return Color.FromArgb(224, 176, 192)
            End Get
        End Property
    End Class
#End Region

#End Region

#Region "HTML"
    Public Class ContactHtml
        ''' <summary>
        ''' HEADER1 and HEADER2 are the same stylesheet except for body text size, 13px here and
        ''' 12px in HEADER2. The .d1 (white) and .d2 (pale green) classes are the alternating entry
        ''' backgrounds used by BODY1 and BODY2.
        ''' </summary>
        Public Const HEADER1 As String = "<html><head><title></title>" _
         & "<style type=""text/css""><!--" _
         & "body th, body td, body p {" _
         & "line-height:1.3;" _
         & "color: #333;" _
         & "font-size: 13px;" _
         & "font-family:""ＭＳ ゴシック"";" _
         & "}" _
         & "body th {" _
         & "padding:5px;" _
         & "border:1px #e3e3e3 solid;" _
         & "border-width:0 0 1px 1px;" _
         & "background:#f5f5f5;" _
         & "font-weight:bold;" _
         & "text-align:center;" _
         & "}" _
         & "body td {" _
         & "padding:5px;" _
         & "border:1px #e3e3e3 solid;" _
         & "border-width:0 0 1px 1px;" _
         & "background:#ffffff;" _
         & "}" _
         & "body table {" _
         & "border:1px #e3e3e3 solid;" _
         & "border-collapse: collapse;" _
         & "border-spacing:0;" _
         & "}" _
         & ".w1 {" _
         & "border:1px solid #666;" _
         & "margin-top:10px;" _
         & "}" _
         & ".d1,.d2 {" _
         & "padding:10px;" _
         & "}" _
         & ".d1 {" _
         & "background:#fff;" _
         & "}" _
         & ".d2 {" _
         & "background:#efe;" _
         & "}" _
         & "--></style>" _
         & "</head><body>"

        Public Const HEADER2 As String = "<html><head><title></title>" _
                & "<style type=""text/css""><!--" _
                & "body th, body td, body p {" _
                & "line-height:1.3;" _
                & "color: #333;" _
                & "font-size: 12px;" _
                & "font-family:""ＭＳ ゴシック"";" _
                & "}" _
                & "body th {" _
                & "padding:5px;" _
                & "border:1px #e3e3e3 solid;" _
                & "border-width:0 0 1px 1px;" _
                & "background:#f5f5f5;" _
                & "font-weight:bold;" _
                & "text-align:center;" _
                & "}" _
                & "body td {" _
                & "padding:5px;" _
                & "border:1px #e3e3e3 solid;" _
                & "border-width:0 0 1px 1px;" _
                & "background:#ffffff;" _
                & "}" _
                & "body table {" _
                & "border:1px #e3e3e3 solid;" _
                & "border-collapse: collapse;" _
                & "border-spacing:0;" _
                & "}" _
                & ".w1 {" _
                & "border:1px solid #666;" _
                & "margin-top:10px;" _
                & "}" _
                & ".d1,.d2 {" _
                & "padding:10px;" _
                & "}" _
                & ".d1 {" _
                & "background:#fff;" _
                & "}" _
                & ".d2 {" _
                & "background:#efe;" _
                & "}" _
                & "--></style>" _
                & "</head><body>"

        ''' <summary>
        ''' String.Format fills placeholders {0} to {6} into a two-column label/value grid, and {2}
        ''' spans the full row width. The trailing opening div with class w1 is left open on purpose
        ''' so that entry blocks can go inside it. FOOTER closes it.
        ''' </summary>
        Public Const MAIN As String = "<div>" _
                                        & "<table>" _
                                        & "<tr>" _
                                          & "<th>顧客名</td>" _
                                          & "<td>{0}</td>" _
                                          & "<th>ご担当</td>" _
                                          & "<td>{1}</td>" _
                                        & "</tr>" _
                                        & "<tr>" _
                                          & "<th>概要</td>" _
                                          & "<td colspan=""3"">{2}</td>" _
                                        & "</tr>" _
                                        & "<tr>" _
                                          & "<th>対応分類</td>" _
                                          & "<td>{3}</td>" _
                                          & "<th>担当者</td>" _
                                          & "<td>{4}</td>" _
                                        & "</tr>" _
                                        & "<tr>" _
                                          & "<th>対応期限</td>" _
                                          & "<td>{5}</td>" _
                                          & "<th>完了状態</td>" _
                                          & "<td>{6}</td>" _
                                        & "</tr>" _
                                        & "</table>" _
                                    & "</div>" _
                                    & "<div class=""w1"">"

        ''' <summary>
        ''' BODY1 and BODY2 differ only in the d1/d2 class. {0} takes a Date with a custom format,
        ''' where ddd is the current culture's short weekday name, so a Date of 2:05 pm on a given
        ''' day renders as its yyyy/MM/dd, then the weekday in parentheses, then 14:05.
        ''' </summary>
        Public Const BODY1 As String = "<div class=""d1""><table><tr><th>対応日時</th><td>{0:yyyy/MM/dd(ddd) HH:mm}</td><th>記録者</th><td>{1}</td></tr></table><p>{2}</p></div>"
        Public Const BODY2 As String = "<div class=""d2""><table><tr><th>対応日時</th><td>{0:yyyy/MM/dd(ddd) HH:mm}</td><th>記録者</th><td>{1}</td></tr></table><p>{2}</p></div>"

        Public Const FOOTER As String = "</div></body></html>"

        ''' <summary>
        ''' Ten non-breaking spaces, so that an empty cell or paragraph keeps some visible width
        ''' instead of collapsing.
        ''' </summary>
        Public Const EMPTY As String = "&nbsp;" & "&nbsp;" & "&nbsp;" & "&nbsp;" _
                                     & "&nbsp;" & "&nbsp;" & "&nbsp;" & "&nbsp;" _
                                     & "&nbsp;" & "&nbsp;"

        ''' <summary>
        ''' Returns the HTML for one history entry. The count parameter only selects the background
        ''' through its parity. The caller appends the result between MAIN and FOOTER.
        ''' </summary>
        Public Shared Function CreateDetailHtml(ByVal count As Integer, ByVal sdate As Date, ByVal writer_name As String, ByVal detail As String) As String
            Dim pattern As String = ""
            Dim html As String = ""
            Dim sdt As Date = sdate
            Dim writer As String = writer_name
            Dim det As String = detail

            html = ""

            ' Encoding runs before the empty check and the line-break conversion, so the &nbsp;
            ' and <br/> markup added below never passes through ToHtmlEncode.
            writer = Utility.Format.ToHtmlEncode(writer)
            det = Utility.Format.ToHtmlEncode(det)

            ' This check runs on the encoded text, so a null or empty writer name becomes EMPTY
            ' rather than an empty cell.
            If String.IsNullOrEmpty(writer) Then
                writer = EMPTY
            End If

            If String.IsNullOrEmpty(det) Then
                det = EMPTY
            End If

            ' Even counts use BODY1 (white) and odd counts use BODY2 (green). For example, 3 Mod 2
            ' = 1 picks BODY2. In VB, Mod keeps the sign of the dividend, so -1 Mod 2 = -1 and
            ' also falls to BODY2.
            If (count Mod 2) = 0 Then
                pattern = BODY1
            Else
                pattern = BODY2
            End If

            ' Only CRLF pairs become line breaks, so a bare LF stays as it is. Two extra breaks
            ' follow every entry's text, so even EMPTY ends with "<br/><br/>". String.Format does
            ' not parse its arguments, so braces inside writer or det text pass through unchanged.
            html = String.Format(pattern, sdt, writer, det.Replace(vbCrLf, "<br/>") & "<br/><br/>")
            Return html
        End Function

    End Class

#End Region

End Module
