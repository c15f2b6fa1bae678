' Manages a ListView of attached files and folders. Each item keeps its path in Tag and its
' display name in Text, and its small and large shell icons sit in two ImageLists at the item's
' own index. SetItemToListView rebuilds items and icons together. GetXMLFromListView serialises
' the items as FILELIST/FILE_INFO/PATH/NAME XML, and GetFileInfos reads that XML back into
' FileInfo records by child position. The remaining shared helpers act on the same ListView:
' opening, removing, renaming, checking drags and switching between detail and icon views.
Imports System.IO
Imports System.Xml

Namespace Utility
Public Class Attachment

    'SHGetFileInfoで取得する情報
    Private Const SHGFI_ICON As Integer = &H100
    Private Const SHGFI_SMALLICON As Integer = &H1
    Private Const SHGFI_LARGEICON As Integer = &H0 'default

    '構造体の長さ
    Private Const DISPLAY_NAME_LENGTH As Short = 260
    Private Const TYPE_NAME_LENGTH As Short = 80


    ''' <summary>
    ''' 関連ファイルリストから指定されたシステムアイコンサイズリストの取得
    ''' </summary>
    ''' <param name="fi_array"></param>
    ''' <param name="shgfi"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Shared Function GetSystemIcons(ByVal fi_array As FileInfo(), ByVal shgfi As ShgfiIcon) As Icon()
        Dim hSuccess As IntPtr
        Dim icon_list As New List(Of Icon)
        Dim fInfo As New SHFILEINFO()
        ' The strings are pre-filled to the fixed field lengths of the shell's SHFILEINFO
        ' structure, 260 and 80 characters.
        fInfo.szDisplayName = New String(vbNullChar, DISPLAY_NAME_LENGTH)
        fInfo.szTypeName = New String(vbNullChar, TYPE_NAME_LENGTH)

        Dim err_file_exist As Boolean = False

        ' Exactly one icon is added per input, in input order. The returned array therefore lines
        ' up index for index with fi_array and with the ListView items built from it.
        For Each fi As FileInfo In fi_array
            'ファイルもディレクトリも存在しない場合
            err_file_exist = Not File.Exists(fi.FilePath) AndAlso Not Directory.Exists(fi.FilePath)
            If err_file_exist Then
                icon_list.Add(SystemIcons.Question)
            Else
                Dim getIcon As Icon
                Try
                    ' fInfo is reused on every pass, and each SHGetFileInfo call overwrites its
                    ' hIcon. The flags ask for an icon at the size given by shgfi.
                    hSuccess = ComFunction.SHGetFileInfo(fi.FilePath, 0, fInfo, System.Runtime.InteropServices.Marshal.SizeOf(fInfo), SHGFI_ICON Or shgfi)
                    getIcon = _
                        System.Drawing.Icon.FromHandle(fInfo.hIcon)
                Catch ex As DllNotFoundException
                    ' shell32.dll の無い環境では関連付けのアイコン（フォルダは既定のアイコン）
                    getIcon = If(File.Exists(fi.FilePath), System.Drawing.Icon.ExtractAssociatedIcon(fi.FilePath), SystemIcons.WinLogo)
                End Try
                icon_list.Add(getIcon)
            End If
        Next
        Return icon_list.ToArray
    End Function

    ''' <summary>
    ''' 添付されているファイルのFileInfoの配列を取得する
    ''' </summary>
    ''' <param name="xml_string"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetFileInfos(ByVal xml_string As String) As FileInfo()
        Dim file_info_list As New List(Of FileInfo)
        Dim xml_doc As New XmlDocument
        ' With no resolver, loading resolves no external DTDs or entities. LoadXml sits outside
        ' the Try, so malformed input throws to the caller.
        xml_doc.XmlResolver = Nothing
        xml_doc.LoadXml(xml_string)
        Try
            ' Any exception inside the loop ends parsing silently and returns the entries read so
            ' far. Examples are a child node that is not an element, or a PATH or NAME with no
            ' text.
            For Each elm As XmlElement In xml_doc.FirstChild.ChildNodes
                ' 子要素に項目が含まれる場合
                If elm.ChildNodes.Count > 0 Then
                    '開くべきパスである
                    Dim file_path As String = ""
                    If elm.ChildNodes.Count > 0 Then
                        ' Fields are read by position: the first child is the path and the second
                        ' is the name, matching the order GetXMLFromListView writes. Element names
                        ' are never checked.
                        Dim link_element As XmlElement = elm.ChildNodes.Item(0)
                        file_path = link_element.ChildNodes.Item(0).Value
                    End If

                    ' ファイル名が定められていない場合はパスから取得
                    Dim file_name As String = ""
                    If 1 < elm.ChildNodes.Count Then
                        Dim fn_elm As XmlElement = elm.ChildNodes.Item(1)
                        file_name = fn_elm.ChildNodes.Item(0).Value
                    End If
                    ' A missing or empty name falls back to the last path segment. For example,
                    ' C:\docs\a.txt gives a.txt and C:\docs\sub gives sub.
                    If file_name = "" Then
                        ' Written as System.IO.FileInfo because the nested FileInfo class shadows
                        ' that name inside Attachment.
                        Dim fi As New System.IO.FileInfo(file_path)
                        file_name = fi.Name
                    End If
                    Dim info As New FileInfo(file_path, file_name)

                    file_info_list.Add(info)
                End If
            Next
        Catch
        End Try
        Return file_info_list.ToArray
    End Function

    ''' <summary>
    ''' リストビューに表示を追加
    ''' </summary>
    ''' <param name="fileNames"></param>
    ''' <param name="lv"></param>
    ''' <param name="ils"></param>
    ''' <param name="ill"></param>
    ''' <param name="init_list_item"></param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub SetItemToListView(ByVal fileNames() As String, ByVal lv As ListView, ByVal ils As ImageList, ByVal ill As ImageList, Optional ByVal init_list_item As Boolean = False, Optional ByVal lbl As Label = Nothing)
        ' 表示されている情報を一覧に追加する
        Dim current_list_items As New List(Of FileInfo)
        ' Existing items are read back from Tag and Text, so a name the user edited in the list
        ' survives. The combined list is then passed on with init True, which clears and rebuilds
        ' items and both ImageLists together and keeps image indices aligned.
        For Each lvi As ListViewItem In lv.Items
            Dim file_path As String = CStr(lvi.Tag)
            Dim file_name As String = lvi.Text
            current_list_items.Add(New FileInfo(file_path, file_name))
        Next

        ' 新規受領分をリストに追加
        For Each fn As String In fileNames
            ' Dropped paths that no longer exist are skipped without any message.
            If File.Exists(fn) OrElse Directory.Exists(fn) Then
                Dim fi As New System.IO.FileInfo(fn)
                current_list_items.Add(New FileInfo(fn, fi.Name))
            End If
        Next

        ' 一覧に追加
        SetItemToListView(current_list_items.ToArray, lv, ils, ill, True, lbl)
    End Sub

    ''' <summary>
    ''' リストビューに表示を追加
    ''' </summary>
    ''' <param name="fi_array"></param>
    ''' <param name="lv"></param>
    ''' <param name="ils"></param>
    ''' <param name="ill"></param>
    ''' <param name="init"></param>
    ''' <remarks></remarks>
    Public Overloads Shared Sub SetItemToListView(ByVal fi_array() As FileInfo, ByVal lv As ListView, ByVal ils As ImageList, ByVal ill As ImageList, Optional ByVal init As Boolean = False, Optional ByVal lbl As Label = Nothing)
        ' 表示されている情報を一覧に追加する
        Dim sic_array() As Icon = GetSystemIcons(fi_array, ShgfiIcon.SmallIcon)
        Dim lic_array() As Icon = GetSystemIcons(fi_array, ShgfiIcon.LargeIcon)

        ' When init is False, the new images and items are appended to whatever is already there.
        If init Then
            ils.Images.Clear()
            ill.Images.Clear()
            lv.Items.Clear()
        End If

        ' システムアイコンリストに追加
        For Each sic As Icon In sic_array
            ils.Images.Add(sic)
        Next
        For Each lic As Icon In lic_array
            ill.Images.Add(lic)
        Next

        'リストビューにアイテムを追加
        For Each fi As FileInfo In fi_array
            'for description see MSDN: Imagelist and ListView Separate Imagelist
            Dim n_file_name As String = fi.FileName
            Dim lvi As New ListViewItem
            lvi.Text = n_file_name
            lvi.Tag = fi.FilePath
            ' The path is also shown as the second column in Details view.
            lvi.SubItems.Add(fi.FilePath)
            ' ImageIndex is the item's position at insert time. It matches the item's icon only if
            ' the ImageLists held as many images as the ListView held items before this call, as
            ' they do after the init clear. For example, three files give items and images 0, 1
            ' and 2.
            lvi.ImageIndex = lv.Items.Count
            lv.Items.Add(lvi)
        Next

        '一つでもエントリがあった場合はリスト表示モードに設定する
        If Not lbl Is Nothing Then lbl.Visible = 0 >= lv.Items.Count
    End Sub

    ''' <summary>
    ''' リンクを開く
    ''' </summary>
    ''' <param name="lv"></param>
    ''' <remarks></remarks>
    Public Shared Sub OpenLink(ByVal lv As ListView)
        ' Only the first selected item is opened.
        If lv.SelectedItems.Count <= 0 Then Exit Sub

        Dim key As String = ""

        Try
            key = CStr(lv.SelectedItems.Item(0).Tag)
            If File.Exists(key) OrElse Directory.Exists(key) Then
                ' Process.Start hands the path to the shell, so a file opens in its associated
                ' program and a folder opens in a file browser window.
                Process.Start(key)
            Else
                Dim msg As String
                msg = "選択されたファイルもしくはフォルダが見つかりません。" & vbCrLf & vbCrLf & key
                MsgBox(msg, MsgBoxStyle.Information, My.Application.Info.ProductName)
            End If
        Catch ex As Exception
            Dim msg As String
            ' Any failure while reading the Tag or starting the process lands here. key is still
            ' empty if the failure came before it was assigned.
            msg = "選択されたファイルもしくはフォルダを開くことができません。" & vbCrLf & vbCrLf & key
            MsgBox(msg, MsgBoxStyle.Information, My.Application.Info.ProductName)
        End Try
    End Sub

    ''' <summary>
    ''' 添付情報を削除
    ''' </summary>
    ''' <param name="lv"></param>
    ''' <param name="lbl"></param>
    ''' <remarks></remarks>
    Public Shared Sub RemoveLink(ByVal lv As ListView, ByVal lbl As Label)
        If lv.SelectedItems.Count <= 0 Then Exit Sub

        For Each item As ListViewItem In lv.SelectedItems
            ' The icons stay in the ImageLists. Remaining items keep their ImageIndex, which still
            ' points at their own icon, and the next rebuild through SetItemToListView clears
            ' both.
            item.Remove()
        Next
        ' The label is shown only once the list is empty.
        lbl.Visible = 0 >= lv.Items.Count
    End Sub

    ''' <summary>
    ''' リストビューのモードを変更
    ''' </summary>
    ''' <param name="lv"></param>
    ''' <param name="is_list_view"></param>
    ''' <param name="tsmi_view_list"></param>
    ''' <param name="tsmi_view_icon"></param>
    ''' <remarks></remarks>
    Public Shared Sub SwitchListViewMode(ByVal lv As ListView _
                                     , ByVal is_list_view As Boolean _
                                     , ByVal tsmi_view_list As ToolStripMenuItem _
                                     , ByVal tsmi_view_icon As ToolStripMenuItem)
        If is_list_view Then
            ' リスト表示に切り替える
            lv.View = View.Details
            ' The two menu items are kept as an exclusive pair that reflects the current view.
            tsmi_view_list.Checked = True
            tsmi_view_icon.Checked = False
            ' A width of -1 sizes each column to its longest item, and the ListView needs at least
            ' two columns.
            lv.Columns.Item(0).Width = -1
            lv.Columns.Item(1).Width = -1
        Else
            ' アイコン表示に切り替える
            lv.View = View.LargeIcon
            tsmi_view_list.Checked = False
            tsmi_view_icon.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' ファイル名の編集
    ''' </summary>
    ''' <param name="lv"></param>
    ''' <param name="prev_selected_item"></param>
    ''' <param name="mb"></param>
    ''' <param name="isEditing"></param>
    ''' <remarks></remarks>
    Public Shared Sub RenameListViewItem(ByVal lv As ListView _
                                      , ByRef prev_selected_item As ListViewItem _
                                      , ByVal mb As MouseButtons _
                                      , ByRef isEditing As Boolean)
        ' DblClickでなんかブラウザが立ち上がるので
        If lv.SelectedItems.Count = 1 AndAlso mb = Windows.Forms.MouseButtons.Left Then
            ' The caller keeps prev_selected_item and isEditing between calls through ByRef.
            ' Clicking A stores it, and clicking A again starts label editing and sets isEditing.
            ' A third click on A only clears isEditing, while clicking B stores B instead.
            If Not prev_selected_item Is Nothing AndAlso prev_selected_item.Equals(lv.SelectedItems.Item(0)) Then
                If Not isEditing Then
                    ' 前回クリックしたものと同じであればタイトル編集
                    lv.SelectedItems.Item(0).BeginEdit()
                    isEditing = True
                Else
                    isEditing = False
                End If
            Else
                prev_selected_item = lv.SelectedItems.Item(0)
                isEditing = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' ドラッグ処理のチェック
    ''' </summary>
    ''' <param name="e"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function CheckDragEnter(ByVal e As DragEventArgs) As Boolean
        ' Only file-system drops are accepted, and a single missing path rejects the whole drop.
        ' An empty list is accepted.
        If Not e.Data.GetDataPresent(DataFormats.FileDrop) Then Return False
        Dim datas() As String = _
            CType(e.Data.GetData(DataFormats.FileDrop), String())
        For Each data As String In datas
            If Not File.Exists(data) AndAlso Not Directory.Exists(data) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' リストビューもろもろからXML形式の文字列を取得
    ''' </summary>
    ''' <param name="lv"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetXMLFromListView(ByVal lv As ListView) As String
        ' "" is returned both for an empty list and on error. GetFileInfos throws on "", so
        ' callers must treat "" as no attachments.
        Dim xml_string As String = ""
        Try
            If 0 < lv.Items.Count Then
                Dim xml_doc As New XmlDocument
                Dim xelm_root As XmlElement = xml_doc.CreateElement("FILELIST")
                ' Each item becomes one FILE_INFO under FILELIST, in display order, with PATH
                ' taken from Tag and NAME from Text. XmlDocument escapes the text.
                For Each lvi As ListViewItem In lv.Items
                    ' ファイルノードもろもろを作成しxelm_rootに追加
                    Dim xelm As XmlElement = xml_doc.CreateElement("FILE_INFO")
                    ' PATH must come before NAME because GetFileInfos reads them by position.
                    Dim path_xelm As XmlElement = xml_doc.CreateElement("PATH")
                    Dim xtext_path As XmlText = xml_doc.CreateTextNode(CStr(lvi.Tag))
                    path_xelm.AppendChild(xtext_path)
                    xelm.AppendChild(path_xelm)

                    Dim file_name_xelm As XmlElement = xml_doc.CreateElement("NAME")
                    Dim file_name_text As XmlText = xml_doc.CreateTextNode(lvi.Text)
                    file_name_xelm.AppendChild(file_name_text)
                    xelm.AppendChild(file_name_xelm)

                    xelm_root.AppendChild(xelm)
                Next
                ' The root is the document's first and only node, with no XML declaration before
                ' it, which GetFileInfos relies on when it iterates FirstChild.
                xml_doc.AppendChild(xelm_root)
                xml_string = xml_doc.OuterXml
            End If
            Return xml_string
        Catch ex As Exception
            xml_string = ""
            Return xml_string
        End Try
    End Function

    ''' <summary>
    ''' ファイル情報を集めたクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class FileInfo
        ''' <summary>
        ''' A plain path and name record. FilePath is fixed at construction, while FileName can be
        ''' changed afterwards.
        ''' </summary>
        Private _filePath As String = ""
        Private _fileName As String = ""

        Public ReadOnly Property FilePath() As String
            Get
                Return Me._filePath
            End Get
        End Property

        Public Property FileName() As String
            Get
                Return Me._fileName
            End Get
            Set(ByVal value As String)
                Me._fileName = value
            End Set
        End Property

        Public Sub New(ByVal file_path As String, ByVal file_name As String)
            Me._filePath = file_path
            Me._fileName = file_name
        End Sub
    End Class
End Class
End Namespace
