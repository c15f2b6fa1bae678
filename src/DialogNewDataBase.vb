Imports TelreLin.Utility

''' <summary>
''' データベース操作ダイアログ（新しいデータベースの作成、既存のデータベースへの切替）
''' </summary>
Public Class DialogNewDataBase
    Inherits BaseForm

    Private Const FILTER As String = "データベース|*.mdb|すべてのファイル|*.*"

    Public Sub New()
        InitializeComponent()
        Me.EscapeButton = Me.btnCancel
        ' The current path is shown here, and btnOK_Click compares against it to refuse reopening
        ' the database already in use.
        Me.txtCurrent.Text = Ini.Basic.DataBasePath
    End Sub

    Private Sub btnReference_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReference.Click
        Dim filename As String = Me.txtPath.Text
        If rdoNew.Checked Then
            ' A default file name is offered only when creating a new database and the path box is
            ' empty.
            If String.IsNullOrEmpty(filename) Then filename = "顧客データ.mdb"
            ' If the user cancels the file dialog, txtPath keeps its previous text.
            If Not Utility.FileIO.SaveFileDialog(Me, "新しいデータベースの作成", FILTER, filename) Then Return
        Else
            If Not Utility.FileIO.OpenFileDialog(Me, "データベースを開く", FILTER, filename) Then Return
        End If
        Me.txtPath.Text = filename
    End Sub

    ''' <summary>
    ''' 新規作成ではテンプレートを複製してから、選択したデータベースを現在のデータベースにします。
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        Dim path As String = Me.txtPath.Text.Trim()
        If String.IsNullOrEmpty(path) Then
            MsgBox("データベースのファイル名を指定してください。", MsgBoxStyle.Exclamation, Me.Text)
            Return
        End If
        ' Resolving to a full path makes the comparison below meaningful, because a relative name
        ' such as "data.mdb" is expanded against the current directory first. The comparison
        ' ignores case, as Windows paths do.
        path = IO.Path.GetFullPath(path)
        If String.Equals(path, Ini.Basic.DataBasePath, StringComparison.OrdinalIgnoreCase) Then
            MsgBox("現在使用中のデータベースです。", MsgBoxStyle.Exclamation, Me.Text)
            Return
        End If
        Try
            If rdoNew.Checked Then
                ' The prompt appears only when the file already exists; a missing file is created
                ' straight away by the copy.
                If IO.File.Exists(path) AndAlso MsgBox("同じ名前のファイルがあります。上書きしますか？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Return
                ' The template is copied with overwrite enabled, so an existing file the user
                ' agreed to replace is overwritten.
                IO.File.Copy(MySetting.WhiteDataBaseFilename, path, True)
            ElseIf Not IO.File.Exists(path) Then
                MsgBox("指定されたデータベースが見つかりません。", MsgBoxStyle.Exclamation, Me.Text)
                Return
            End If
            ' If the switch fails, the dialog stays open without setting a result.
            If Not DataBase.ChangeDataBase(path) Then Return
        Catch ex As IO.IOException
            MsgBox("ファイルにアクセスできません。" & vbLf & vbLf & ex.Message, MsgBoxStyle.Exclamation, Me.Text)
            Return
        End Try
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

End Class
