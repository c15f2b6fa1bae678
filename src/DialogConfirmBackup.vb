Imports System.IO
Imports TelreLin.Utility
Imports TelreLin.Utility.FileIO
Imports TelreLin.Utility.Ini

Public Class DialogConfirmBackup

    ''' <summary>
    ''' 上書きフラグ
    ''' </summary>
    Public ReadOnly Property Overwrite() As Boolean
        Get
            Return Me.chkOverwrite.Checked
        End Get
    End Property

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    Private Sub DialogConfirmBackup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '閉じた時にESCで閉じるようにする
        Me.EscapeButton = Me.Button2

        '前回のバックアップがないときは、無効
        Me.chkOverwrite.Enabled = Directory.Exists(Basic.LastBackupPath)
        Me.chkOverwrite.Checked = Me.chkOverwrite.Enabled AndAlso Basic.ClosingAutoBackup

    End Sub

    ''' <summary>
    ''' バックアップファイルの作成
    ''' </summary>
    ''' <param name="owner"></param>
    ''' <remarks></remarks>
    Public Shared Sub ClosingBackup(ByVal owner As Form)

        ' With confirmation turned off in the settings, closing creates no backup at all.
        If Not Basic.ConfirmBackup Then Return

        Dim ovw As Boolean = False

        Using dcb As DialogConfirmBackup = New DialogConfirmBackup()

            ' Only Yes continues. The Overwrite choice is read before the dialog is disposed.
            If dcb.ShowDialog(owner) <> DialogResult.Yes Then
                Return
            End If

            ovw = dcb.Overwrite

        End Using

        Dim fi As FileInfo = New FileInfo(Ini.Basic.DataBasePath)

        ' The name is the database file name without its extension, followed by a yyyyMMddHHmm
        ' stamp and ".bak". For example, "customer.db" gives "customer" plus twelve digits plus
        ' ".bak". Backups made within the same minute share a name.
        Dim saveas As String = String.Format("{0}{1:yyyyMMddHHmm}.bak", fi.Name.Substring(0, fi.Name.Length - fi.Extension.Length), Now())

        ' Overwrite mode writes straight into the last backup folder without showing a save
        ' dialog.
        If ovw Then
            saveas = Ini.Basic.LastBackupPath & "\" & saveas
        Else
            Dim filter As String = "バックアップファイル(*.bak)|*.bak"
            Dim initdir As String
            If Directory.Exists(Ini.Basic.LastBackupPath) Then
                initdir = Ini.Basic.LastBackupPath
            Else
                initdir = ""
            End If

            Dim ret As Boolean = SaveFileDialog(owner, "バックアップの保存先", filter, saveas, initdir)
            ' Cancelling the save dialog aborts the backup before anything is written.
            If Not ret Then
                Return
            End If
        End If

        '保存
        DataBase.BackupDataBase(saveas)

        ' The folder of the actual saved path is remembered, so the next run can enable the
        ' overwrite option and open the dialog there.
        Dim sfi As FileInfo = New FileInfo(saveas)
        'バックアップしたので、フォルダを記憶する。
        Ini.Basic.LastBackupPath = sfi.DirectoryName
        'この画面で選択されたことを記憶しておく
        Ini.Basic.ClosingAutoBackup = ovw

        Dim msg As String = "バックアップを作成しました。{0}{0}{1}"
        msg = String.Format(msg, vbLf, saveas)
        MsgBox(msg, MsgBoxStyle.Information, owner.Text)

    End Sub

End Class
