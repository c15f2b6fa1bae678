Imports System.ComponentModel

''' <summary>
''' CSV取込ダイアログの基底クラス。テンプレート出力、取込ファイルの選択と読込を行い、
''' 派生クラスの ImportFields を bwImport で実行します。
''' </summary>
Public MustInherit Class DialogBaseImportData
    Inherits BaseForm

    ''' <summary>取込データの種類名</summary>
    Protected MustOverride ReadOnly Property KindName() As String

    ''' <summary>テンプレートCSVを書き出します。</summary>
    Protected MustOverride Sub ExportTemplate(ByVal filename As String)

    ''' <summary>項目データを取り込み、件数（中止は-1）を返します。</summary>
    Protected MustOverride Function ImportFields(ByVal fieldsArray As IEnumerable(Of String())) As Integer

    ''' <summary>読み込んだ行数</summary>
    Private rowCount As Integer = 0

    Public Sub New()
        InitializeComponent()
        Me.EscapeButton = Me.btnClose
    End Sub

    ''' <summary>
    ''' The form title and the template label each hold a {0} that is filled with KindName here.
    ''' </summary>
    Private Sub DialogBaseImportData_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Text = String.Format(Me.Text, KindName)
        Me.lblTemplate.Text = String.Format(Me.lblTemplate.Text, KindName)
    End Sub

    Private Sub DialogBaseImportData_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' 取込中は閉じない
        If bwImport.IsBusy Then e.Cancel = True
    End Sub

    Private Sub btnTemplate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTemplate.Click
        ' The dialog starts from KindName plus the template suffix. ExportTemplate gets the name
        ' the dialog returns. Only IOException is caught here.
        Dim filename As String = KindName & "取込テンプレート.csv"
        If Not Utility.FileIO.SaveFileDialog(Me, "テンプレートの保存", "CSV形式|*.csv", filename) Then Return
        Try
            ExportTemplate(filename)
            MsgBox("テンプレートを保存しました。", MsgBoxStyle.Information, Me.Text)
        Catch ex As IO.IOException
            MsgBox("ファイルにアクセスできません。", MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub btnReference_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReference.Click
        Dim filename As String = Me.txtFile.Text
        If Utility.FileIO.OpenFileDialog(Me, "取込ファイルの選択", "CSV形式|*.csv", filename) Then
            Me.txtFile.Text = filename
        End If
    End Sub

    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImport.Click
        ' Write permission is checked first, with its own message, and only then the existence of
        ' the file.
        If Not DataBase.CheckWritePermission(True) Then Return
        If Not IO.File.Exists(Me.txtFile.Text) Then
            MsgBox("取込ファイルを選択してください。", MsgBoxStyle.Exclamation, Me.Text)
            Return
        End If
        Dim rows As List(Of String())
        Try
            ' The rows come back with the header already removed, so rowCount counts data rows
            ' only.
            rows = ReadFields(Me.txtFile.Text)
        Catch ex As IO.IOException
            MsgBox("ファイルにアクセスできません。", MsgBoxStyle.Exclamation, Me.Text)
            Return
        End Try
        rowCount = rows.Count
        ' 進捗はチェック件数＋登録件数
        Me.pb.Maximum = Math.Max(1, rowCount * 2)
        Me.pb.Value = 0
        ' The inputs and Close stay disabled until RunWorkerCompleted. FormClosing also refuses to
        ' close while the worker is busy.
        Me.pnlInput.Enabled = False
        Me.btnClose.Enabled = False
        bwImport.RunWorkerAsync(rows)
    End Sub

    ''' <summary>
    ''' Shift-JIS のCSVファイルを読み込み、見出し行を除いた各行の項目配列を返します。
    ''' 引用符で囲まれた項目はカンマ、改行、"" を含めます。空行は読み飛ばします。
    ''' </summary>
    Protected Shared Function ReadFields(ByVal filename As String) As List(Of String())
        Dim text As String = IO.File.ReadAllText(filename, Utility.MySetting.ShiftJisEncoding)
        Dim rows As New List(Of String())
        Dim fields As New List(Of String)
        Dim field As New System.Text.StringBuilder()
        Dim quoted As Boolean = False
        Dim i As Integer = 0
        While i < text.Length
            Dim c As Char = text(i)
            If quoted Then
                ' Inside quotes, a doubled quote adds one quote and skips the second one, and a
                ' single quote ends the quoting. For example, "a""b" reads as a"b.
                If c <> """"c Then
                    field.Append(c)
                ElseIf i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                    field.Append(c)
                    i += 1
                Else
                    quoted = False
                End If
            ElseIf c = """"c Then
                ' A quote opens quoting anywhere in a field and is not kept itself, so ab"c,d"e
                ' reads as the single field abc,de.
                quoted = True
            ElseIf c = ","c Then
                fields.Add(field.ToString())
                field.Length = 0
            ElseIf c = ControlChars.Cr OrElse c = ControlChars.Lf Then
                ' CR LF counts as one line end, and a lone CR or LF also ends a row. A blank line
                ' gives a row of one empty field.
                If c = ControlChars.Cr AndAlso i + 1 < text.Length AndAlso text(i + 1) = ControlChars.Lf Then i += 1
                fields.Add(field.ToString())
                field.Length = 0
                rows.Add(fields.ToArray())
                fields.Clear()
            Else
                field.Append(c)
            End If
            i += 1
        End While
        ' A last line with no line break is still added. Text that ends in a line break adds
        ' nothing more here.
        If 0 < field.Length OrElse 0 < fields.Count Then
            fields.Add(field.ToString())
            rows.Add(fields.ToArray())
        End If
        ' Skip(1) drops the header. Rows that are just one empty field, which are blank lines, are
        ' removed. A line of only commas has several fields and is kept.
        Return rows.Skip(1).Where(Function(r) 1 < r.Length OrElse r(0) <> "").ToList()
    End Function

    Private Sub bwImport_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles bwImport.DoWork
        ' The derived ImportFields runs on the worker thread with all rows, and its count becomes
        ' e.Result.
        e.Result = ImportFields(DirectCast(e.Argument, IEnumerable(Of String())))
    End Sub

    Private Sub bwImport_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs) Handles bwImport.ProgressChanged
        Dim count As Integer = CInt(e.UserState)
        ' ProgressPercentage is used as a kind code, not a percent. With 2 the count updates both
        ' the label and the bar, with 3 only the label, and with 4 only the bar. UserState must
        ' convert to Integer.
        Select Case e.ProgressPercentage
            Case 2  ' チェック済み件数
                Me.lblStatus.Text = String.Format("チェック中...({0:N0}件/{1:N0}件中)", count, rowCount)
                Me.pb.Value = Math.Min(count, Me.pb.Maximum)
            Case 3  ' 登録済み件数
                Me.lblStatus.Text = String.Format("登録中...({0:N0}件/{1:N0}件中)", count, rowCount)
            Case 4  ' 全体の進捗
                Me.pb.Value = Math.Min(count, Me.pb.Maximum)
        End Select
    End Sub

    Private Sub bwImport_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles bwImport.RunWorkerCompleted
        Me.pnlInput.Enabled = True
        Me.btnClose.Enabled = True
        Me.lblStatus.Text = ""
        Me.pb.Value = 0
        If e.Error IsNot Nothing Then
            MsgBox("取込中にエラーが発生しました。" & vbLf & vbLf & e.Error.Message, MsgBoxStyle.Exclamation, Me.Text)
            Return
        End If
        Dim count As Integer = CInt(e.Result)
        ' A count of zero or -1 shows nothing and keeps the dialog open. Only a positive count
        ' reports success and closes with OK.
        If count <= 0 Then Return
        MsgBox(String.Format("{0:N0}件の{1}データを取り込みました。", count, KindName), MsgBoxStyle.Information, Me.Text)
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
