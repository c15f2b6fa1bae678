Imports System.IO
Imports TelreLin.Utility

''' <summary>
''' データベースファイルの操作（書込み確認、バックアップ、復元、切替え）と、マスター・データの参照
''' </summary>
Public Class DataBase

    ''' <summary>
    ''' The same filter is used by the backup save dialog and the restore open dialog, so both offer
    ''' .bak files.
    ''' </summary>
    Private Const BACKUP_FILTER As String = "バックアップファイル(*.bak)|*.bak"

    ''' <summary>
    ''' データベースファイルに書き込めるか。書き込めないときは、show_message でメッセージを出して False
    ''' </summary>
    Public Shared Function CheckWritePermission(ByVal show_message As Boolean) As Boolean
        Try
            ' The open itself is the test, and nothing is written. FileShare.ReadWrite lets the
            ' open succeed next to other handles that share the file, and the stream closes as
            ' soon as it opens.
            Using fs As New FileStream(Ini.Basic.DataBasePath, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite)
            End Using
            Return True
        Catch ex As Exception
            ' Any exception lands here, whether the file is missing, read-only, denied or locked,
            ' and the result is False whether or not the message is shown.
            If show_message Then
                Dim msg As String = "データベースファイルに書き込めません。" & vbLf _
                    & "データベースファイルやフォルダが読み取り専用になっている、" & vbLf _
                    & "もしくはユーザーの権限が正しく設定されていない可能性があります。"
                MsgBox(msg, MsgBoxStyle.Exclamation, My.Application.Info.ProductName)
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' 現在のデータベースファイルを filename にコピーする
    ''' </summary>
    Public Shared Sub BackupDataBase(ByVal filename As String)
        ' The True argument replaces an existing file at filename.
        File.Copy(Ini.Basic.DataBasePath, filename, True)
    End Sub

    ''' <summary>
    ''' 保存先を選んでバックアップを作成する
    ''' </summary>
    Public Shared Sub BackupDataBase(ByVal owner As Form)
        Dim fi As New FileInfo(Ini.Basic.DataBasePath)
        ' The suggested name is the database file name without its extension, then the current
        ' time as yyyyMMddHHmm, then .bak. For example, customer.mdb gives customer, twelve
        ' digits, .bak. Two backups made in the same minute get the same name.
        Dim saveas As String = String.Format("{0}{1:yyyyMMddHHmm}.bak", fi.Name.Substring(0, fi.Name.Length - fi.Extension.Length), Now())
        ' The remembered folder is used only while it still exists; otherwise an empty initial
        ' directory is passed.
        Dim initdir As String = If(Directory.Exists(Ini.Basic.LastBackupPath), Ini.Basic.LastBackupPath, "")
        ' When the dialog is not confirmed, nothing is copied. The lines after this use saveas as
        ' the chosen path.
        If Not Utility.FileIO.SaveFileDialog(owner, "バックアップの保存先", BACKUP_FILTER, saveas, initdir) Then Return

        BackupDataBase(saveas)
        ' The folder of the chosen file is stored, so the next backup or restore dialog starts
        ' there.
        Ini.Basic.LastBackupPath = New FileInfo(saveas).DirectoryName
        MsgBox(String.Format("バックアップを作成しました。{0}{0}{1}", vbLf, saveas), MsgBoxStyle.Information, owner.Text)
    End Sub

    ''' <summary>
    ''' バックアップファイルを選んで、現在のデータベースに上書きする。キャンセル時は False
    ''' </summary>
    Public Shared Function RestoreDataBase(ByVal owner As Form) As Boolean
        Dim filename As String = ""
        Dim initdir As String = If(Directory.Exists(Ini.Basic.LastBackupPath), Ini.Basic.LastBackupPath, "")
        If Not Utility.FileIO.OpenFileDialog(owner, "復元するバックアップファイル", BACKUP_FILTER, filename, initdir) Then Return False

        Dim msg As String = ""
        ' The chosen backup is checked before anything is overwritten. On failure msg holds the
        ' text that is shown, and the current database file stays as it was.
        If Not ComUpdate.CheckDataBaseNormalization(filename, msg) Then
            MsgBox(msg, MsgBoxStyle.Exclamation, owner.Text)
            Return False
        End If
        msg = String.Format("現在のデータベースを、以下のバックアップの内容で上書きします。{0}{0}{1}{0}{0}この操作は取り消せません。よろしいですか？", vbLf, filename)
        ' Any answer except Yes returns False, the same as cancelling the file dialog.
        If MsgBox(msg, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, owner.Text) <> MsgBoxResult.Yes Then Return False

        RestoreDataBase(filename)
        MsgBox("バックアップからデータベースを復元しました。", MsgBoxStyle.Information, owner.Text)
        Return True
    End Function

    ''' <summary>
    ''' バックアップファイルを現在のデータベースに上書きし、必要ならデータベースを更新する
    ''' </summary>
    Public Shared Sub RestoreDataBase(ByVal filename As String)
        ' The current database file is overwritten in place, so DataBasePath still names it.
        File.Copy(filename, Ini.Basic.DataBasePath, True)
        ' This runs only after the copy, so it works on the restored content.
        ComUpdate.UpdateDataBase()
    End Sub

    ''' <summary>
    ''' path のデータベースを現在のデータベースにする。読めないファイルはメッセージを出し、今のデータベースのまま False を返す
    ''' </summary>
    Public Shared Function ChangeDataBase(ByVal path As String) As Boolean
        Dim msg As String = ""
        ' The path is checked first. On failure the settings, the connection string and the
        ' history are all left unchanged.
        If Not ComUpdate.CheckDataBaseNormalization(path, msg) Then
            MsgBox(msg, MsgBoxStyle.Exclamation)
            Return False
        End If
        ' The path is stored and saved, and the connection string is pointed at it, before
        ' UpdateDataBase runs, so the update follows the switch.
        Ini.Basic.DataBasePath = path
        Ini.Save()
        MDBAssist.SetConnectionString(path, "Admin", MySetting.DataBasePassword)
        MySetting.AddHistory(path)
        ComUpdate.UpdateDataBase()
        Return True
    End Function

    ''' <summary>
    ''' データの参照
    ''' </summary>
    Public Class Data

        ''' <summary>
        ''' 売上の商品名（明細順）。ma のリーダーを使う
        ''' </summary>
        Public Shared Function GetSalesProductNames(ByVal ma As MDBAssist, ByVal salesId As Long) As String()
            Dim prm As New Dictionary(Of String, Object)
            prm("@wh_ID") = salesId
            ' The reader is opened on the caller's ma. A caller that is still reading another
            ' query must pass a second instance. Names come in PRODUCT_NO order, and a sale with
            ' no detail rows gives an empty array.
            ma.ExecuteReader("SELECT PRODUCT_NAME FROM T_SALES_DETAIL WHERE SALES_ID = @wh_ID ORDER BY PRODUCT_NO ASC", prm)
            Dim names As New List(Of String)
            While ma.Read()
                names.Add(CStr(ma("PRODUCT_NAME", "")))
            End While
            Return names.ToArray()
        End Function

    End Class

    ''' <summary>
    ''' マスターの参照とコンボボックスの設定。先頭には常に Id -1（firstItem の表示）の項目を置く
    ''' </summary>
    Public Class Master

        ''' <summary>販売メニュー</summary>
        Public Enum SalesMenuSelects
            Mitsumori = 1
            Order
            Sales
            Seikyu
            Nyukin
        End Enum

        ''' <summary>
        ''' {3} must be empty or start with AND, because it follows ENABLED = 1 directly. Rows that
        ''' are not enabled are never listed.
        ''' </summary>
        Private Const SQL_MASTER As String = "SELECT {0} AS ID, {1} AS ITEM_NAME FROM {2} WHERE ENABLED = 1 {3} ORDER BY {4}"
        Private Const TANTOU_ALL As String = "全員"

        Private Shared Function getItems(ByVal sql As String, ByVal firstItem As String, Optional ByVal prm As Dictionary(Of String, Object) = Nothing) As ComboItem()
            Dim items As New List(Of ComboItem)
            ' The lead item with Id -1 is added even when the query returns no rows. A firstItem
            ' of "" gives a blank first entry.
            items.Add(New ComboItem(-1, firstItem))
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                ma.ExecuteReader(sql, prm)
                While ma.Read()
                    ' A missing ID reads as -1, the same Id as the lead item.
                    items.Add(New ComboItem(CInt(ma("ID", -1)), CStr(ma("ITEM_NAME", ""))))
                End While
            End Using
            Return items.ToArray()
        End Function

        Private Shared Sub bind(ByVal cmb As ComboBox, ByVal items As ComboItem())
            ' DataSource is cleared first so the member names are set with no old list bound.
            ' Binding the array last makes the box show Name and report Id as its value.
            cmb.DataSource = Nothing
            cmb.ValueMember = "Id"
            cmb.DisplayMember = "Name"
            cmb.DataSource = items
        End Sub

        Private Shared Function masterItems(ByVal table As String, ByVal prefix As String, ByVal firstItem As String) As ComboItem()
            ' For example, M_GROUP and GROUP give SELECT GROUP_ID AS ID, GROUP_NAME AS ITEM_NAME
            ' FROM M_GROUP WHERE ENABLED = 1 ORDER BY VAL(GROUP_CODE) ASC, GROUP_CODE ASC. Code 2
            ' sorts before 10, and the text sort breaks ties between codes that VAL reads as the
            ' same number.
            Return getItems(String.Format(SQL_MASTER, prefix & "_ID", prefix & "_NAME", table, "", "VAL(" & prefix & "_CODE) ASC, " & prefix & "_CODE ASC"), firstItem)
        End Function

        Public Shared Sub InitGroupComboBox(ByVal cmb As ComboBox, ByVal firstItem As String)
            bind(cmb, masterItems("M_GROUP", "GROUP", firstItem))
        End Sub

        Public Shared Sub InitJobComboBox(ByVal cmb As ComboBox, ByVal firstItem As String)
            bind(cmb, masterItems("M_JOB", "JOB", firstItem))
        End Sub

        Public Shared Sub InitOfficialTypeComboBox(ByVal cmb As ComboBox, ByVal firstItem As String)
            bind(cmb, masterItems("M_OFFICIAL_TYPE", "OFFICIAL_TYPE", firstItem))
        End Sub

        Public Shared Function GetProductGroupComboItems(ByVal firstItem As String) As ComboItem()
            ' M_PRODUCT_GROUP is read with the GROUP prefix, so its columns are expected to be
            ' GROUP_ID, GROUP_NAME and GROUP_CODE.
            Return masterItems("M_PRODUCT_GROUP", "GROUP", firstItem)
        End Function

        Public Shared Sub InitProductGroupComboBox(ByVal cmb As ComboBox, ByVal firstItem As String)
            bind(cmb, GetProductGroupComboItems(firstItem))
        End Sub

        ''' <summary>
        ''' 担当者（管理者を除く）
        ''' </summary>
        Public Shared Function GetTantouComboItems(ByVal firstItem As String) As ComboItem()
            ' The extra condition leaves out the row whose TANTOU_ID is -999.
            Return getItems(String.Format(SQL_MASTER, "TANTOU_ID", "TANTOU_NAME", "M_TANTOU", "AND TANTOU_ID <> -999", "VAL(TANTOU_CODE) ASC, TANTOU_CODE ASC"), firstItem)
        End Function

        Public Shared Sub InitTantouComboBox(ByVal cmb As ComboBox, ByVal firstItem As String)
            bind(cmb, GetTantouComboItems(firstItem))
        End Sub

        Public Shared Sub InitTantouToolStripComboBox(ByVal cmb As ToolStripComboBox, ByVal firstItem As String)
            ' A ToolStripComboBox is filled directly instead of bound. Index 0 is the -1 lead
            ' item.
            cmb.Items.Clear()
            cmb.Items.AddRange(GetTantouComboItems(firstItem))
            cmb.SelectedIndex = 0
        End Sub

        ''' <summary>
        ''' 対応分類。共通フォルダ（SHARE_TYPE -1）と、parentId の顧客のフォルダ
        ''' </summary>
        Public Shared Function GetContactFolderComboItems(ByVal parentId As Long, ByVal firstItem As String) As ComboItem()
            Dim prm As New Dictionary(Of String, Object)
            ' Folders with SHARE_TYPE -1 are included for every parentId. Ordering by SHARE_TYPE
            ' puts them before the customer's own folders whenever parentId is above -1.
            prm("@wh_SHARE_TYPE") = parentId
            Dim sql As String = String.Format(SQL_MASTER, "CONTACT_FOLDER_ID", "CONTACT_FOLDER_NAME", "M_CONTACT_FOLDER",
                                              "AND (SHARE_TYPE = -1 OR SHARE_TYPE = @wh_SHARE_TYPE)", "SHARE_TYPE ASC, VAL(CONTACT_FOLDER_CODE) ASC")
            Return getItems(sql, firstItem, prm)
        End Function

        Public Shared Sub InitContactFolderComboBox(ByVal cmb As ComboBox, ByVal parentId As Long, ByVal firstItem As String)
            bind(cmb, GetContactFolderComboItems(parentId, firstItem))
        End Sub

        ''' <summary>
        ''' "&lt;1&gt;&lt;3&gt;" の形の担当者IDを配列にする
        ''' </summary>
        Public Shared Function SplitTantouIdToIntegers(ByVal tantouId As String) As Integer()
            Dim ids As New List(Of Integer)
            Dim id As Integer
            ' The text is split on both angle brackets and empty pieces are dropped, so "<1><3>"
            ' gives {1, 3}. Pieces that are not integers are skipped, so "<1><x>" gives {1}, and
            ' "1,3" gives an empty array. Nothing counts as "".
            For Each s As String In If(tantouId, "").Split(New Char() {"<"c, ">"c}, StringSplitOptions.RemoveEmptyEntries)
                If Integer.TryParse(s, id) Then ids.Add(id)
            Next
            Return ids.ToArray()
        End Function

        ''' <summary>
        ''' 担当者IDの並び順の担当者名（-1 は全員）。ma のリーダーを使う
        ''' </summary>
        Public Shared Function GetTantouNames(ByVal ma As MDBAssist, ByVal tantouId As String) As String()
            Dim names As New Dictionary(Of Integer, String)
            ' Every M_TANTOU row is loaded, enabled or not, through ma's reader.
            ma.ExecuteReader("SELECT TANTOU_ID, TANTOU_NAME FROM M_TANTOU")
            While ma.Read()
                names(CInt(ma("TANTOU_ID", 0))) = CStr(ma("TANTOU_NAME", ""))
            End While
            ' This is set after the loop, so -1 always maps to TANTOU_ALL, even if the table has a
            ' row with that ID.
            names(-1) = TANTOU_ALL
            Dim ret As New List(Of String)
            For Each id As Integer In SplitTantouIdToIntegers(tantouId)
                ' IDs with no name are dropped. Order follows the ID text, and repeated IDs give
                ' repeated names.
                If names.ContainsKey(id) Then ret.Add(names(id))
            Next
            Return ret.ToArray()
        End Function

        Public Shared Function GetTantouNames(ByVal tantouId As String) As String()
            ' This overload opens its own read-only connection for callers that have none.
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                Return GetTantouNames(ma, tantouId)
            End Using
        End Function

        ''' <summary>
        ''' 顧客の担当者を tantouId に入れ、その担当者名を返す
        ''' </summary>
        Public Shared Function GetCustomerTantouName(ByVal ma As MDBAssist, ByVal customerId As Long, ByRef tantouId As String) As String
            Dim prm As New Dictionary(Of String, Object)
            prm("@wh_ID") = customerId
            ' The result is stored back into the caller's tantouId before the names are looked up.
            ' For example, "<1><3>" returns the two names joined with ", ".
            tantouId = CStr(ma.ExecuteScalar("SELECT TANTOU_ID FROM M_CUSTOMER_OTHER WHERE CUSTOMER_ID = @wh_ID", prm, tantouId))
            Return String.Join(", ", GetTantouNames(ma, tantouId))
        End Function

        ''' <summary>
        ''' 日報のテンプレート（M_SYSTEM.REPORT_TEMPLATE のファイル）
        ''' </summary>
        Public Shared Function GetDailyReportTemplate() As String
            Dim path As String
            Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
                path = CStr(ma.ExecuteScalar("REPORT_TEMPLATE", "M_SYSTEM", "", "", ""))
            End Using
            ' An empty path or a missing file gives "" instead of an error. The file is read as
            ' Shift-JIS.
            Return If(path <> "" AndAlso File.Exists(path), File.ReadAllText(path, MySetting.ShiftJisEncoding), "")
        End Function

    End Class

End Class
