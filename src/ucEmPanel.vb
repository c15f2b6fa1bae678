' Gives a two-level kana-row picker whose result filters customers by the start of CUSTOMER_KANA.
' Checking a row button in the P group fills the C buttons with that row's letters and selects C0,
' which stands for the whole row. Checking a C button raises CheckedChanged for the host, which
' can then call GetWhere to build the SQL condition. Reset returns the picker to row P0 without
' raising the event.
Option Strict On

Imports System.Windows.Forms

Public Class ucEmPanel

    ''' <summary>
    ''' チェックが入った時に発生するイベント。
    ''' </summary>
    Public Event CheckedChanged As EventHandler

    Public Sub New()

        '設計者のサポートに必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub


    ''' <summary>
    ''' While True, the C handler returns before raising CheckedChanged; only Reset sets it.
    ''' </summary>
    Private initializing As Boolean = False
    ''' <summary>
    ''' 50音（Panel)に変化があったイベント。
    ''' </summary>
    Private Sub rdoNameP_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdoNameP1.CheckedChanged, rdoNameP0.CheckedChanged, rdoNameP9.CheckedChanged, rdoNameP8.CheckedChanged, rdoNameP7.CheckedChanged, rdoNameP6.CheckedChanged, rdoNameP5.CheckedChanged, rdoNameP4.CheckedChanged, rdoNameP3.CheckedChanged, rdoNameP2.CheckedChanged, rdoNameP10.CheckedChanged

        ' The row button's Tag must hold at least five characters, because they become the C1 to
        ' C5 captions.
        Dim target As RadioButton

        target = DirectCast(sender, RadioButton)

        ' A radio switch fires once for the button losing its check and once for the one gaining
        ' it, so only the gaining one is handled.
        If target.Checked = False Then
            Return
        End If
        Dim _strN As String = CType(target.Tag, String)


        Dim str50 As String = ""

        Select Case target.Text


            Case "あ"

                str50 = "ｱｲｳｴｵ"

            Case "か"

                str50 = "ｶｷｸｹｺ"

            Case "さ"

                str50 = "ｻｼｽｾｿ"

            Case "た"

                str50 = "ﾀﾁﾂﾃﾄ"

            Case "な"

                str50 = "ﾅﾆﾇﾈﾉ"

            Case "は"

                str50 = "ﾊﾋﾌﾍﾎ"

            Case "ま"

                str50 = "ﾏﾐﾑﾒﾓ"

            Case "や"

                ' Spaces fill row positions that have no letter, so every row string stays five
                ' characters long for Chars(0) to Chars(4).
                str50 = "ﾔ ﾕ ﾖ"

            Case "ら"

                str50 = "ﾗﾘﾙﾚﾛ"

            Case "わ"

                str50 = "ﾜ    "

            Case Else

                str50 = "     "

        End Select

        rdoNameC1.Text = _strN.Chars(0)
        rdoNameC2.Text = _strN.Chars(1)
        rdoNameC3.Text = _strN.Chars(2)
        rdoNameC4.Text = _strN.Chars(3)
        rdoNameC5.Text = _strN.Chars(4)

        rdoNameC0.Tag = str50
        rdoNameC1.Tag = str50.Chars(0)
        rdoNameC2.Tag = str50.Chars(1)
        rdoNameC3.Tag = str50.Chars(2)
        rdoNameC4.Tag = str50.Chars(3)
        rdoNameC5.Tag = str50.Chars(4)

        ' Unchecking and then checking C0 makes it fire CheckedChanged even when it was already
        ' checked.
        rdoNameC0.Checked = False
        rdoNameC0.Checked = True

    End Sub

    ''' <summary>
    ''' 50音（Character)に変化があったイベント。
    ''' </summary>
    Private Sub rdoNameC_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdoNameC1.CheckedChanged, rdoNameC0.CheckedChanged, rdoNameC5.CheckedChanged, rdoNameC4.CheckedChanged, rdoNameC3.CheckedChanged, rdoNameC2.CheckedChanged

        Dim target As RadioButton = DirectCast(sender, RadioButton)

        If target.Checked = False Then
            Return
        End If

        ' A C button whose Tag is blank (a gap in the や or わ row) raises no event, unless C0 is
        ' checked.
        If Me.rdoNameC0.Checked = False Then
            If target.Tag IsNot Nothing Then
                If CType(target.Tag, String).Trim = "" Then
                    Return
                End If
            End If
        End If

        If initializing Then Return

        RaiseEvent CheckedChanged(Me, EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' 50音検索のWHERE句を返す
    ''' </summary>
    Public Function GetWhere() As String

        Dim er As IEnumerator
        Dim target As RadioButton = Nothing
        ' Every control in pnlNameC must be a RadioButton, or DirectCast throws.
        er = Me.pnlNameC.Controls.GetEnumerator
        While er.MoveNext
            target = DirectCast(er.Current, RadioButton)
            If target.Checked = True Then
                Exit While
            End If
        End While

        If target Is Nothing OrElse target.Tag Is Nothing Then Return "1 = 1"

        Dim str As String = Convert.ToString(target.Tag).Trim()
        If str = "" Then Return "1 = 1"

        Dim ret As String = ""
        Dim cn As String
        Dim list As New List(Of String)

        ' For the か row with C0 checked, this loop gives five clauses, from LIKE 'ｶ%' to LIKE
        ' 'ｺ%', joined by OR. Spaces are skipped, so the や row gives three.
        For Each cn In str
            If cn.Trim() = "" Then Continue For
            ret = String.Format("CUSTOMER_KANA LIKE '{0}%'", cn)
            list.Add(ret)
        Next

        ret = String.Join(" OR ", list.ToArray())

        ret = "(" & ret & ")"

        Return ret

    End Function

    ''' <summary>
    ''' Checking P0 runs the row handler, which checks C0, while initializing holds back the event.
    ''' </summary>
    Public Sub Reset()
        initializing = True
        Me.rdoNameP0.Checked = False
        Me.rdoNameP0.Checked = True
        initializing = False
    End Sub

End Class
