' Shared helpers for the Windows Forms screens, plus the one-time seeding of the application's
' database. The UI helpers lock a form's controls recursively and measure a TextBox's text in
' Shift-JIS bytes. They also carry selected DataGridView rows through a drag-and-drop sequence:
' CellMouseDown starts it, DragEnter accepts it, and DragDrop hands the rows to the caller. The
' seeding entry points open a read-write MDBAssist and pass it to private builders, which fill a
' Dictionary of column values per row or set properties on data objects; each entry point calls
' Commit once after its builders return. createExcData reads back the customer that createCustomer
' saves, so call order matters there.
Imports System.Runtime.InteropServices
Imports Fensavex.DB

Public Module ComFunction

    ''' <summary>
    ''' Windows shell call that fills psfi with details about the file system object at pszPath.
    ''' uFlags selects what is retrieved, and cbFileInfo gives the byte size of the SHFILEINFO
    ''' structure. The meaning of the returned IntPtr depends on the flags passed.
    ''' </summary>
    Public Declare Function SHGetFileInfo Lib "shell32.dll" Alias "SHGetFileInfo" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As _
     SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr

    ''' <summary>
    ''' Shift-JIS encoding shared by CheckTextBoxOver. It starts as Nothing, is created on the first
    ''' call, and is reused by every later call.
    ''' </summary>
    Public ShiftJIS As System.Text.Encoding = Nothing

    ''' <summary>
    ''' Puts a control and everything inside it into a non-editable state. Children are visited
    ''' before the control itself is changed. So a Panel or Label is left as is while the controls
    ''' inside it are still locked, and a container such as a GroupBox has its children handled and
    ''' is then disabled as well. Recursion depth follows the nesting depth of the control tree.
    ''' </summary>
    Public Sub DisableControls(ByVal c As Control)
        ' A ToolStrip returns before its children are visited, so nothing on a toolbar is touched
        ' and its items stay usable.
        If TypeOf c Is ToolStrip Then
            'ツールバーの場合は、無効にしないで終了
            Return
        End If

        If True = c.HasChildren Then
            '子コントロールも再帰的に処理する
            For Each child As Control In c.Controls
                DisableControls(child)
            Next
        End If

        'ラベルや隠しパネルの場合
        If TypeOf c Is Label Then
        ElseIf TypeOf c Is Panel Then

        ElseIf TypeOf c Is TextBox Then
            ' A TextBox becomes ReadOnly instead of disabled, so its text can still be selected,
            ' copied and scrolled while edits are blocked.
            CType(c, TextBox).ReadOnly = True
        Else
            '指定されたコントロールを無効にする
            c.Enabled = False
        End If
    End Sub


    ''' <summary>
    ''' Starts a Copy drag of the grid's selected rows when a row that is already selected is
    ''' pressed. The guards let only a single left-button press on a data row through. Header
    ''' presses give RowIndex -1, and a second click returns so double-click handling is not taken
    ''' over by a drag. Pressing an unselected row only changes the selection; pressing it again
    ''' once it is selected starts the drag.
    ''' </summary>
    Public Sub ProductsDataGridView_CellMouseDown(ByVal sender As Object, _
                                                     ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs)
        '右クリックの時は何もしない
        If e.RowIndex < 0 OrElse 2 <= e.Clicks OrElse e.Button <> Windows.Forms.MouseButtons.Left Then
            Return
        End If
        ' The cast assumes this handler is attached only to DataGridView events; any other sender
        ' type throws InvalidCastException.
        Dim dgv As DataGridView = CType(sender, DataGridView)
        If dgv.SelectedRows.Count <= 0 Then
            Return
        End If
        If False = dgv.Rows(e.RowIndex).Selected Then
            Return
        End If

        ' The DataGridViewSelectedRowCollection object itself is the drag payload, so the drop
        ' side must ask for data of exactly that type, as DragEnter and DragDrop do.
        dgv.DoDragDrop(dgv.SelectedRows, DragDropEffects.Copy)
    End Sub

    ''' <summary>
    ''' Shows the Copy effect only when the dragged data holds a DataGridViewSelectedRowCollection,
    ''' which is what CellMouseDown puts there. Anything else, such as files dragged from the shell,
    ''' gets None and cannot be dropped.
    ''' </summary>
    Public Sub ProductsDataGridView_DragEnter(ByVal sender As Object, _
                                                 ByVal e As System.Windows.Forms.DragEventArgs)
        'コピーならば、Copyエフェクト
        If e.Data.GetDataPresent(GetType(DataGridViewSelectedRowCollection)) Then

            e.Effect = DragDropEffects.Copy
        Else
            '駄目なら何もしない
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Pulls the row collection out of a drop. It returns Nothing when the data holds no
    ''' DataGridViewSelectedRowCollection, so callers must check for Nothing before reading rows.
    ''' </summary>
    Public Function ProductsDataGridView_DragDrop(ByVal e As System.Windows.Forms.DragEventArgs) As DataGridViewSelectedRowCollection
        Dim rows As DataGridViewSelectedRowCollection = Nothing
        If e.Data.GetDataPresent(GetType(DataGridViewSelectedRowCollection)) Then
            rows = CType(e.Data.GetData(GetType(DataGridViewSelectedRowCollection)), DataGridViewSelectedRowCollection)
        End If
        Return rows
    End Function
    Public Function CheckModified(ByVal frm As Form) As Boolean
        Dim bModified As Boolean = False
        For Each obj As Control In frm.Controls
            Select Case True
                Case TypeOf obj Is TextBox
                    bModified = CType(obj, TextBox).Modified
                Case TypeOf obj Is ComboBox

            End Select
        Next

    End Function

    Private Function CheckModified(ByVal c As Control) As Boolean

    End Function

    ''' <summary>
    ''' インストール時に一度だけ実行する処理
    ''' </summary>
    ''' <remarks>
    ''' 初期データの作成のためのSQLの実行
    ''' </remarks>
    Public Sub SetInitialData()
        ' The customer seed runs first through its own MDBAssist, and its rows go through that
        ' call's own Commit separately from the two updates below.
        SetInitialDataForCustomer()
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
            ' No WHERE clause, so both password columns are overwritten with empty text on every
            ' M_INFO row.
            ma.ExecuteNonQuery("UPDATE M_INFO SET [PASSWORD] = '', [SALES_PASSWORD] = ''", True, False)
            ' Only the M_TANTOU row whose TANTOU_ID is -999 is changed; CStr(-999) yields the text
            ' -999, which is spliced into the SQL.
            ma.ExecuteNonQuery("UPDATE M_TANTOU SET [LOGIN_PASSWORD] = '' WHERE [TANTOU_ID] = " & CStr(-999), True, False)
            ' Commit is the last step inside Using, so it runs only if both statements returned
            ' without throwing.
            ma.Commit()
        End Using
    End Sub

    '顧客のための初期データ
    Public Sub SetInitialDataForCustomer()
        ' All three builders share this one MDBAssist and one Commit at the end. createExcData
        ' must stay after createCustomer because it looks up the id of the customer that
        ' createCustomer saves.
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)

            createCustomer(ma)
            createMaster(ma)
            createExcData(ma)

            ma.Commit()
        End Using
    End Sub
    ''' <summary>
    ''' Builds one sample customer through CustomerData and lets its Save write the record. The
    ''' prefecture is stored as the number Prefectural.ToNumber returns for the given name, not as
    ''' text. TantouId takes the same literal that the TANTOU_ID columns of the contact and project
    ''' seeds use.
    ''' </summary>
    Private Sub createCustomer(ByVal ma As MDBAssist)

        Dim cd As New CustomerData()
        cd.CustomerCode = "0001"
        cd.CustomerName = "テスト顧客"
        cd.CustomerKana = "ﾃｽﾄｺｷｬｸ"
        cd.CustomerRyaku = "様"
        cd.CustomerRyaku2 = "テスト"
        cd.GenderId = 1
        cd.BirthDate = "1980/04/30"
        cd.Tel1 = "000-111-2222"
        cd.Tel1Memo = "自宅"
        cd.Tel2 = "090-1234-5678"
        cd.Tel2Memo = "携帯電話"
        cd.Mail = "test.customer@example.com"
        cd.GroupId = 1
        cd.ZipCode = "000-0000"
        cd.Pref = Prefectural.ToNumber("広島")
        cd.Address1 = "サンプル市見本町"
        cd.Address2 = "1-2-3"
        cd.Url = "http://www.sample-company.example/"
        cd.TantouId = "<-1>"
        cd.WorkPlaceName = "株式会社サンプル商事"
        cd.WorkPlaceKana = "ｻﾝﾌﾟﾙｼｮｳｼﾞ"
        cd.WorkPlaceUnit = "営業部"
        cd.WorkPlacePost = "部長"
        cd.WorkPlaceTel = "000-000-0000"
        cd.WorkPlaceTel = "000-000-0000"
        ' Save is handed the caller's MDBAssist rather than opening its own, so the row is written
        ' in the caller's session ahead of the caller's Commit.
        cd.Save(ma)

    End Sub

    ''' <summary>
    ''' Seeds the lookup tables with three rows each for groups, jobs, staff and types, plus eight
    ''' contact folders. One Dictionary serves as the column-to-value map for InsertData. Inside a
    ''' loop every key is reassigned for each row, and Clear runs between tables so that columns of
    ''' one table are never sent with the next.
    ''' </summary>
    Private Sub createMaster(ByVal ma As MDBAssist)

        ' Taken once, so every row in this method gets the same timestamp. In a .NET custom
        ' format, / and : become the current culture's date and time separators, so the text
        ' follows the machine's regional settings.
        Dim nowString As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim dic As New Dictionary(Of String, Object)

        'グループ
        For idx As Integer = 1 To 3
            dic("GROUP_ID") = idx
            ' Codes are the id zero-padded to four digits: idx 1 gives 0001 and idx 3 gives 0003.
            dic("GROUP_CODE") = idx.ToString("0000")
            dic("GROUP_NAME") = "グループ" + idx.ToString()
            dic("LST_ADD_DATE") = nowString
            dic("LST_UPD_DATE") = nowString
            dic("ENABLED") = 1
            ma.InsertData("M_GROUP", dic, True, False)
        Next

        dic.Clear()

        '職業
        For idx As Integer = 1 To 3
            dic("JOB_ID") = idx
            dic("JOB_CODE") = idx.ToString("0000")
            dic("JOB_NAME") = "職業" + idx.ToString()
            dic("LST_ADD_DATE") = nowString
            dic("LST_UPD_DATE") = nowString
            dic("ENABLED") = 1
            ma.InsertData("M_JOB", dic, True, False)
        Next

        dic.Clear()

        '担当者
        For idx As Integer = 1 To 3
            dic("TANTOU_ID") = idx
            dic("TANTOU_CODE") = idx.ToString("0000")
            dic("TANTOU_NAME") = "担当者" + idx.ToString()
            dic("TANTOU_KANA") = ""
            dic("MAIL") = ""
            dic("LOGIN_ID") = ""
            dic("LOGIN_PASSWORD") = ""
            dic("PERMISSION") = 0
            dic("LST_ADD_DATE") = nowString
            dic("LST_UPD_DATE") = nowString
            dic("ENABLED") = 1
            ma.InsertData("M_TANTOU", dic, True, False)
        Next

        dic.Clear()

        '区分
        For idx As Integer = 1 To 3
            dic("OFFICIAL_TYPE_ID") = idx
            dic("OFFICIAL_TYPE_CODE") = idx.ToString("0000")
            dic("OFFICIAL_TYPE_NAME") = "区分" + idx.ToString()
            dic("LST_ADD_DATE") = nowString
            dic("LST_UPD_DATE") = nowString
            dic("ENABLED") = 1
            ma.InsertData("M_OFFICIAL_TYPE", dic, True, False)
        Next

        dic.Clear()

        'フォルダー
        Dim folders() As String = {"商談", "来店", "接客記録", "問合せ", "クレーム", "資料請求", "見積", "受発注"}
        ' Folder ids start at 1 although the array is 0-based. idx 0 gives f = 1 and code 01, and
        ' the last of the eight names gives f = 8 and code 08. The array order therefore fixes
        ' which name gets which id.
        For idx As Integer = 0 To folders.Length - 1

            Dim f As Integer = idx + 1
            dic("CONTACT_FOLDER_ID") = f
            dic("CONTACT_FOLDER_CODE") = f.ToString("00")
            dic("CONTACT_FOLDER_NAME") = folders(idx)
            dic("LST_ADD_DATE") = nowString
            dic("LST_UPD_DATE") = nowString
            dic("SHARE_TYPE") = -1
            dic("ENABLED") = 1
            ma.InsertData("M_CONTACT_FOLDER", dic, True, False)
        Next

        dic.Clear()

    End Sub

    ''' <summary>
    ''' Adds one contact-history header and its first body line for the customer with the highest
    ''' id. The id is read back rather than assumed, so this must run after createCustomer on the
    ''' same MDBAssist.
    ''' </summary>
    Private Sub createExcData(ByVal ma As MDBAssist)
        Dim nowString As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim dic As New Dictionary(Of String, Object)

        ' Asks for CUSTOMER_ID from M_CUSTOMER with no filter, ordered by CUSTOMER_ID descending,
        ' with -1 passed as the last argument. The result is cast to Long, and any negative value
        ' stops the method before either insert.
        Dim customerId As Long = CType(ma.ExecuteScalar("CUSTOMER_ID", "M_CUSTOMER", "", "CUSTOMER_ID DESC", -1), Long)
        If customerId < 0 Then
            Return
        End If
        '対応履歴
        dic("CONTACT_ID") = 1
        dic("CUSTOMER_ID") = customerId
        dic("TITLE") = "これは対応履歴のテストデータです。"
        dic("LIMIT_DATE") = nowString
        dic("TANTOU_ID") = "<-1>"
        dic("OFFICIAL_NAME") = "顧客側ご担当者名"
        dic("FILE_PATH") = ""
        dic("CONTACT_FOLDER_ID") = 1
        dic("STATUS") = 0
        dic("LST_ADD_DATE") = nowString
        dic("LST_UPD_DATE") = nowString
        ' Header and body share CONTACT_ID 1, which ties the body row below to this header.
        ma.InsertData("T_CONTACT_HEAD", dic, True, False)

        dic.Clear()

        dic("CONTACT_ID") = 1
        dic("BODY_ID") = 1
        dic("SDATE") = nowString
        ' Lines here are joined with vbLf alone, while the project details use vbCrLf.
        dic("DETAIL") = "これは対応履歴のテストデータです。" & vbLf & "対応履歴では顧客とのやりとりを記録します。"
        ' WRITER_ID 1 matches the first staff row that createMaster inserts into M_TANTOU.
        dic("WRITER_ID") = 1
        dic("LST_ADD_DATE") = nowString
        dic("LST_UPD_DATE") = nowString
        ma.InsertData("T_CONTACT_BODY", dic, True, False)

        dic.Clear()
    End Sub

#Region "営業支援のための初期データ"

    ''' <summary>
    ''' Seeds the sales tables (two sample business customers, group and product-group lookups, and
    ''' two products) through one MDBAssist with a single Commit.
    ''' </summary>
    Public Sub SetInitialDataForSales()
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)

            createCustomerForSales(ma)
            createMasterForSales(ma)

            ma.Commit()
        End Using
    End Sub
    ''' <summary>
    ''' Both customers come from one CustomerDataSales object that is saved twice. CustomerType
    ''' receives the text 1 from CType(1, String).
    ''' </summary>
    Private Sub createCustomerForSales(ByVal ma As MDBAssist)
        Dim cd As New CustomerDataSales
        cd.CustomerType = CType(1, String)
        cd.CustomerCode = "0001"
        cd.CustomerName = "テスト得意先1"
        cd.CustomerKana = "ﾃｽﾄﾄｸｲｻｷ1"
        cd.CustomerRyaku = "御中"
        cd.GroupId = 1
        cd.Gyousyu = "業種１"
        cd.ZipCode = "000-0000"
        cd.PrefId = Prefectural.ToNumber("広島")
        cd.Address1 = "サンプル市見本町"
        cd.Address2 = "1-2-3"
        cd.Mail = "staff@sample-company.example"
        cd.Url = "http://www.sample-company.example/"
        cd.Tel1 = "000-000-0000"
        cd.Tel1Memo = "固定"
        cd.Fax = "000-000-0001"
        cd.Save(ma)

        ' Between the two saves only the id (set to -1), code, name, kana and industry change. The
        ' second customer therefore repeats every other field of the first, such as address,
        ' phones, mail and group.
        cd.CustomerId = -1
        cd.CustomerCode = "0002"
        cd.CustomerName = "テスト得意先2"
        cd.CustomerKana = "ﾃｽﾄﾄｸｲｻｷ2"
        cd.Gyousyu = "業種２"
        cd.Save(ma)
    End Sub

    ''' <summary>
    ''' Inserts ids 1 to 3 into M_GROUP and again into M_PRODUCT_GROUP with identical codes and
    ''' names, then writes two products through ProductData.Save. SetInitialDataForProject calls
    ''' this as well.
    ''' </summary>
    Private Sub createMasterForSales(ByVal ma As MDBAssist)
        Dim nowString As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim dic As New Dictionary(Of String, Object)

        'グループ(得意先)
        For idx As Integer = 1 To 3
            dic("GROUP_ID") = idx
            dic("GROUP_CODE") = idx.ToString("0000")
            dic("GROUP_NAME") = "グループ" + idx.ToString()
            dic("LST_ADD_DATE") = nowString
            dic("LST_UPD_DATE") = nowString
            dic("ENABLED") = 1
            ma.InsertData("M_GROUP", dic, True, False)
        Next

        dic.Clear()

        'グループ（商品）
        For idx As Integer = 1 To 3
            dic("GROUP_ID") = idx
            dic("GROUP_CODE") = idx.ToString("0000")
            dic("GROUP_NAME") = "グループ" + idx.ToString()
            dic("LST_ADD_DATE") = nowString
            dic("LST_UPD_DATE") = nowString
            dic("ENABLED") = 1
            ma.InsertData("M_PRODUCT_GROUP", dic, True, False)
        Next

        dic.Clear()

        '商品
        For idx As Integer = 1 To 2
            ' A new ProductData is created on each pass, so no field set for product 1 carries
            ' into product 2.
            Dim data As New ProductData
            data.ProductCode = idx.ToString("0000")
            data.ProductName = "テスト商品" & idx.ToString()
            data.ProductKana = "ﾃｽﾄｼｮｳﾋﾝ" & idx.ToString()
            data.ProductRyaku = "TEST" & idx.ToString()
            ' Both products point at product group 1, inserted just above.
            data.ProductGroupId = 1
            data.PriceTypeId = 0
            data.Unit = "個"
            ' Price is handed over as text: idx 1 gives 1000 and idx 2 gives 2000.
            data.Price = CType(idx * 1000, String)
            data.Save(ma)
        Next

    End Sub
#End Region

#Region "案件管理のための初期データ"

    ''' <summary>
    ''' 案件管理のための初期データの作成
    ''' </summary>
    Public Sub SetInitialDataForProject()
        '書き込み権限をチェックする
        If Not DataBase.CheckWritePermission(True) Then
            ' CheckWritePermission runs before any connection is opened; when it returns False,
            ' nothing is written.
            Return
        End If
        Dim nowString As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        Dim dic As New Dictionary(Of String, Object)

        ' Everything below goes through this one MDBAssist and reaches the single Commit together.
        ' Project rows are inserted first with CUSTOMER_ID 1, and the customer is saved later by
        ' createCustomer; nothing in this sequence reads the customer id back.
        Using ma As New MDBAssist(MDBAssist.OpenMode.ReadWrite)

            CreateTProject(ma)
            CreateTProjectDetail(ma)

            dic.Clear()

            '担当者
            For idx As Integer = 1 To 3
                dic("TANTOU_ID") = idx
                dic("TANTOU_CODE") = idx.ToString("0000")
                dic("TANTOU_NAME") = "担当者" + idx.ToString()
                dic("TANTOU_KANA") = ""
                dic("MAIL") = ""
                dic("LOGIN_ID") = ""
                dic("LOGIN_PASSWORD") = ""
                dic("PERMISSION") = 0
                dic("LST_ADD_DATE") = nowString
                dic("LST_UPD_DATE") = nowString
                dic("ENABLED") = 1
                ' These staff and type rows repeat what createMaster inserts, but createMaster is
                ' not called on this path.
                ma.InsertData("M_TANTOU", dic, True, False)
            Next

            dic.Clear()

            '区分
            For idx As Integer = 1 To 3
                dic("OFFICIAL_TYPE_ID") = idx
                dic("OFFICIAL_TYPE_CODE") = idx.ToString("0000")
                dic("OFFICIAL_TYPE_NAME") = "区分" + idx.ToString()
                dic("LST_ADD_DATE") = nowString
                dic("LST_UPD_DATE") = nowString
                dic("ENABLED") = 1
                ma.InsertData("M_OFFICIAL_TYPE", dic, True, False)
            Next

            dic.Clear()

            ' createCustomer and createMasterForSales are reused from the other seeding paths.
            ' createExcData is not called, so no contact history is created here.
            createCustomer(ma)
            createMasterForSales(ma)

            ma.Commit()
        End Using
    End Sub

    ''' <summary>
    ''' Inserts four projects, all for CUSTOMER_ID 1. The Dictionary is not cleared between rows
    ''' because every row assigns the same seventeen keys, so each InsertData sees only the current
    ''' row's values. A key added to one row would have to be set, or set to DBNull, in all the
    ''' others too.
    ''' </summary>
    Private Sub CreateTProject(ByVal ma As MDBAssist)

        Dim dic As New Dictionary(Of String, Object)
        dic("PROJECT_ID") = 1
        dic("CUSTOMER_ID") = 1
        dic("OFFICIAL_NAME") = "テスト顧客"
        dic("TANTOU_ID") = "<-1>"
        dic("BUSINESS_TYPE_ID") = 1
        dic("TITLE") = "商談１"
        dic("ACCURACY_ID") = 1
        dic("PROSPECTIVE_PRICE") = 1500000
        dic("COST") = 150000
        ' ORDER_TIME is a date without time, set 1, 2, 3 and 0 months after now for the four rows.
        ' AddMonths keeps the day of month unless the target month is shorter, in which case it
        ' clamps to that month's last day.
        dic("ORDER_TIME") = Now.AddMonths(1).ToString("yyyy/MM/dd")
        dic("ORDER_STATUS") = 0
        ' Open projects store DBNull for order date, order price and finish date; DBNull.Value,
        ' not Nothing, is the ADO.NET value for a database NULL.
        dic("ORDER_DATE") = DBNull.Value
        dic("ORDER_PRICE") = DBNull.Value
        dic("PROJECT_STATUS") = 0
        dic("FINISH_DATE") = DBNull.Value
        ' The audit columns of the projects are fixed literals rather than the current time.
        dic("LST_ADD_DATE") = "2013/03/24 22:02:42"
        dic("LST_UPD_DATE") = "2013/03/24 22:25:13"
        ma.InsertData("T_PROJECT", dic, True, False)

        dic("PROJECT_ID") = 2
        dic("CUSTOMER_ID") = 1
        dic("OFFICIAL_NAME") = "テスト顧客"
        dic("TANTOU_ID") = "<-1>"
        dic("BUSINESS_TYPE_ID") = 2
        dic("TITLE") = "商談２"
        dic("ACCURACY_ID") = 2
        dic("PROSPECTIVE_PRICE") = 900000
        dic("COST") = 100000
        dic("ORDER_TIME") = Now.AddMonths(2).ToString("yyyy/MM/dd")
        dic("ORDER_STATUS") = 0
        dic("ORDER_DATE") = DBNull.Value
        dic("ORDER_PRICE") = DBNull.Value
        dic("PROJECT_STATUS") = 0
        dic("FINISH_DATE") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/03/24 22:02:42"
        dic("LST_UPD_DATE") = "2013/03/24 22:25:13"
        ma.InsertData("T_PROJECT", dic, True, False)

        dic("PROJECT_ID") = 3
        dic("CUSTOMER_ID") = 1
        dic("OFFICIAL_NAME") = "テスト顧客"
        dic("TANTOU_ID") = "<-1>"
        dic("BUSINESS_TYPE_ID") = 3
        dic("TITLE") = "商談３"
        dic("ACCURACY_ID") = 3
        dic("PROSPECTIVE_PRICE") = 1500000
        dic("COST") = 200000
        dic("ORDER_TIME") = Now.AddMonths(3).ToString("yyyy/MM/dd")
        dic("ORDER_STATUS") = 0
        dic("ORDER_DATE") = DBNull.Value
        dic("ORDER_PRICE") = DBNull.Value
        dic("PROJECT_STATUS") = 0
        dic("FINISH_DATE") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/03/24 22:03:30"
        dic("LST_UPD_DATE") = "2013/03/24 22:22:12"
        ma.InsertData("T_PROJECT", dic, True, False)

        dic("PROJECT_ID") = 4
        dic("CUSTOMER_ID") = 1
        dic("OFFICIAL_NAME") = "テスト顧客"
        dic("TANTOU_ID") = "<-1>"
        dic("BUSINESS_TYPE_ID") = 1
        dic("TITLE") = "商談４"
        dic("ACCURACY_ID") = 1
        dic("PROSPECTIVE_PRICE") = 2000000
        dic("COST") = 300000
        dic("ORDER_TIME") = Now.AddMonths(0).ToString("yyyy/MM/dd")
        ' Project 4 is the only closed one. ORDER_STATUS and PROJECT_STATUS are 1, ORDER_DATE is
        ' the current time, ORDER_PRICE equals its PROSPECTIVE_PRICE of 2000000, and FINISH_DATE
        ' is filled.
        dic("ORDER_STATUS") = 1
        dic("ORDER_DATE") = Now.AddMonths(0).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ORDER_PRICE") = 2000000
        dic("PROJECT_STATUS") = 1
        dic("FINISH_DATE") = "2013/03/24 22:06:00"
        dic("LST_ADD_DATE") = "2013/03/24 22:06:04"
        dic("LST_UPD_DATE") = "2013/03/24 22:15:50"
        ma.InsertData("T_PROJECT", dic, True, False)

    End Sub

    ''' <summary>
    ''' Inserts nineteen history lines: seven for project 1, three each for projects 2 and 3, and
    ''' six for project 4. DETAIL_ID restarts at 1 per project, so each PROJECT_ID and DETAIL_ID
    ''' pair is unique. Every row sets the same fourteen keys, so no Clear is needed between rows.
    ''' Rows with DETAIL_STATUS 1 carry a FINISH_DATE, while the three with status 0 (project 1
    ''' detail 7, project 2 detail 2, project 3 detail 3) store DBNull there.
    ''' </summary>
    Private Sub CreateTProjectDetail(ByVal ma As MDBAssist)
        Dim dic As New Dictionary(Of String, Object)
        dic("PROJECT_ID") = 1
        dic("DETAIL_ID") = 1
        dic("NEGOTIATE_TYPE_ID") = 1
        ' WRITE_DATE and FINISH_DATE each call Now separately, both a month ahead. Within one row
        ' they can differ if the clock moves between the two calls.
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "お客様からの相談"
        ' Multi-line detail text is joined with vbCrLf.
        dic("DETAIL") = "相談内容を記録" & vbCrLf & "○○○○○○○" & vbCrLf & "××××"
        dic("NEXT_WORK") = "○月○日　訪問予定"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:35"
        dic("LST_UPD_DATE") = "2013/3/24 22:35"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 1
        dic("DETAIL_ID") = 2
        dic("NEGOTIATE_TYPE_ID") = 1
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "ヒアリング"
        dic("DETAIL") = "ヒアリング内容" & vbCrLf & "△△△△△△△" & vbCrLf & "○○○○○○○" & vbCrLf & "××××"
        dic("NEXT_WORK") = "現在使用されている集計データを用意していただき再度ヒアリング"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:35"
        dic("LST_UPD_DATE") = "2013/3/24 22:35"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 1
        dic("DETAIL_ID") = 3
        dic("NEGOTIATE_TYPE_ID") = 1
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "ヒアリング　第二回"
        dic("DETAIL") = "内容" & vbCrLf & "□□□○○○△△△△" & vbCrLf & "□□□○○○△" & vbCrLf & "□□□○○○△△△" & vbCrLf & "□□□○○○△△"
        dic("NEXT_WORK") = "改善提案書作成"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:35"
        dic("LST_UPD_DATE") = "2013/3/24 22:35"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 1
        dic("DETAIL_ID") = 4
        dic("NEGOTIATE_TYPE_ID") = 2
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "提案書提示"
        dic("DETAIL") = "説明" & vbCrLf & "△△△△△△△" & vbCrLf & "○○○○○○○" & vbCrLf & "××××"
        ' NEXT_WORK is set to DBNull where no follow-up is recorded, because otherwise the
        ' previous row's text would stay in the Dictionary and be inserted again.
        dic("NEXT_WORK") = DBNull.Value
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:35"
        dic("LST_UPD_DATE") = "2013/3/24 22:35"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 1
        dic("DETAIL_ID") = 5
        dic("NEGOTIATE_TYPE_ID") = 2
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "提案書提示　第二回"
        dic("DETAIL") = "議事録記録" & vbCrLf & "△△△△△△△" & vbCrLf & "○○○○○○○"
        dic("NEXT_WORK") = "概算提示"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:35"
        dic("LST_UPD_DATE") = "2013/3/24 22:35"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 1
        dic("DETAIL_ID") = 6
        dic("NEGOTIATE_TYPE_ID") = 3
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "概算提示"
        dic("DETAIL") = "説明" & vbCrLf & "□□□□□□□" & vbCrLf & "△△△△△△△" & vbCrLf & "○○○○○○○"
        dic("NEXT_WORK") = DBNull.Value
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:35"
        dic("LST_UPD_DATE") = "2013/3/24 22:35"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 1
        dic("DETAIL_ID") = 7
        dic("NEGOTIATE_TYPE_ID") = 3
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "見積提示"
        dic("DETAIL") = "内容" & vbCrLf & "△△△△△△△" & vbCrLf & "○○○○○○○" & vbCrLf & "××××"
        dic("NEXT_WORK") = "決済待ち"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 0
        dic("FINISH_DATE") = DBNull.Value
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:35"
        dic("LST_UPD_DATE") = "2013/3/24 22:35"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 2
        dic("DETAIL_ID") = 1
        dic("NEGOTIATE_TYPE_ID") = 1
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "新機種の構築案件"
        dic("DETAIL") = "内容"
        dic("NEXT_WORK") = DBNull.Value
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        ' A few finished rows take a fixed literal FINISH_DATE instead of the month-ahead time.
        dic("FINISH_DATE") = "2013/3/24 22:24"
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:25"
        dic("LST_UPD_DATE") = "2013/3/24 22:25"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 2
        dic("DETAIL_ID") = 2
        dic("NEGOTIATE_TYPE_ID") = 3
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "見積提示"
        dic("DETAIL") = "入力してください。"
        dic("NEXT_WORK") = "決済待ち"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 0
        dic("FINISH_DATE") = DBNull.Value
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:25"
        dic("LST_UPD_DATE") = "2013/3/24 22:25"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 2
        dic("DETAIL_ID") = 3
        dic("NEGOTIATE_TYPE_ID") = 1
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "仕様書受け取り"
        dic("DETAIL") = "内容"
        dic("NEXT_WORK") = "見積もり作成"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:25"
        dic("LST_UPD_DATE") = "2013/3/24 22:25"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 3
        dic("DETAIL_ID") = 1
        dic("NEGOTIATE_TYPE_ID") = 1
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "○○機器　次世代の構築依頼"
        dic("DETAIL") = "内容説明"
        dic("NEXT_WORK") = "要求定義の取りまとめ"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:22"
        dic("LST_UPD_DATE") = "2013/3/24 22:22"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 3
        dic("DETAIL_ID") = 2
        dic("NEGOTIATE_TYPE_ID") = 1
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "要求定義所受け取り"
        dic("DETAIL") = "内容"
        dic("NEXT_WORK") = DBNull.Value
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:22"
        dic("LST_UPD_DATE") = "2013/3/24 22:22"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 3
        dic("DETAIL_ID") = 3
        dic("NEGOTIATE_TYPE_ID") = 1
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "第一回打ち合わせ"
        dic("DETAIL") = "内容"
        dic("NEXT_WORK") = "ヒアリング継続　○月○日　打ち合わせ"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 0
        dic("FINISH_DATE") = DBNull.Value
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:22"
        dic("LST_UPD_DATE") = "2013/3/24 22:22"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 4
        dic("DETAIL_ID") = 1
        dic("NEGOTIATE_TYPE_ID") = 1
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "お客様からの相談連絡"
        dic("DETAIL") = "内容"
        dic("NEXT_WORK") = DBNull.Value
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = "2013/3/24 22:05"
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:15"
        dic("LST_UPD_DATE") = "2013/3/24 22:15"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 4
        dic("DETAIL_ID") = 2
        dic("NEGOTIATE_TYPE_ID") = 1
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "ヒアリング"
        dic("DETAIL") = "ヒアリング内容"
        dic("NEXT_WORK") = "次回、提案書を提示"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:15"
        dic("LST_UPD_DATE") = "2013/3/24 22:15"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 4
        dic("DETAIL_ID") = 3
        dic("NEGOTIATE_TYPE_ID") = 2
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "提案書提示"
        dic("DETAIL") = "提案書説明" & vbCrLf & vbCrLf & vbCrLf & "課題）"
        dic("NEXT_WORK") = "提案書を修正し、次回打ち合わせ予定"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:15"
        dic("LST_UPD_DATE") = "2013/3/24 22:15"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 4
        dic("DETAIL_ID") = 4
        dic("NEGOTIATE_TYPE_ID") = 2
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "提案書提示　第二回"
        dic("DETAIL") = "提案書説明"
        dic("NEXT_WORK") = "見積もり提示"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:15"
        dic("LST_UPD_DATE") = "2013/3/24 22:15"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 4
        dic("DETAIL_ID") = 5
        dic("NEGOTIATE_TYPE_ID") = 3
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "見積書提示"
        dic("DETAIL") = "見積書提示"
        dic("NEXT_WORK") = "決済待ち"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:15"
        dic("LST_UPD_DATE") = "2013/3/24 22:15"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

        dic("PROJECT_ID") = 4
        dic("DETAIL_ID") = 6
        dic("NEGOTIATE_TYPE_ID") = 4
        dic("WRITE_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("WRITER_ID") = -1
        dic("TITLE") = "受注確定"
        dic("DETAIL") = "取締役から決済の連絡あり。"
        dic("NEXT_WORK") = "発注手続き"
        dic("LIMIT_DATE") = DBNull.Value
        dic("DETAIL_STATUS") = 1
        dic("FINISH_DATE") = Now.AddMonths(1).ToString("yyyy/MM/dd HH:mm:ss")
        dic("ATTACHMENT") = DBNull.Value
        dic("LST_ADD_DATE") = "2013/3/24 22:15"
        dic("LST_UPD_DATE") = "2013/3/24 22:15"
        ma.InsertData("T_PROJECT_DETAIL", dic, True, False)

    End Sub

#End Region

    ''' <summary>
    ''' Measures the text in Shift-JIS bytes and compares that with MaxLength, which the TextBox
    ''' itself enforces in characters. Full-width characters take 2 bytes, while ASCII and
    ''' half-width katakana take 1. With MaxLength 10, five full-width characters make 10 bytes and
    ''' return True; adding one ASCII letter makes 11 and returns False. True means the text fits
    ''' and False that it is too long.
    ''' </summary>
    Public Function CheckTextBoxOver(ByVal txt As TextBox) As Boolean
        If ShiftJIS Is Nothing Then
            ShiftJIS = System.Text.Encoding.GetEncoding("Shift-JIS")
        End If
        '最大バイト数の取得
        If ShiftJIS.GetByteCount(txt.Text) > txt.MaxLength Then
            Return False
        Else
            Return True
        End If
    End Function

End Module
