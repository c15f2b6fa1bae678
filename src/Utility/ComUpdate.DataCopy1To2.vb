Imports FensavexLib
Imports JRO
Imports Fensavex.DB
Imports Fensavex.MsgToXmlClass
Namespace Utility
Partial Public Module ComUpdate

#Region "database update"


#Region "update 1.x/2.0"

#Region "データのコピー"
    ''' <summary>
    ''' データのコピー
    ''' </summary>
    ''' <param name="ma1">変換元</param>
    ''' <param name="ma2">変換先</param>
    Private Sub dataCopy1To2(ByVal ma1 As MDBAssist, ByVal ma2 As MDBAssist)

        ' valDic is the column-to-value map for every InsertData and UpdateData call in this
        ' method; blocks clear it when they finish so that keys from one table never reach the
        ' next table's statement.
        Dim valDic As New Dictionary(Of String, Object) '挿入・更新する値の辞書
        ' customerId carries the current source customer ID from the M_CUSTOMER insert to the
        ' companion inserts made in the same iteration, and later serves as the update key in the
        ' detail and other loops.
        Dim customerId As Long = -1
        Dim lst_upd_date As String
        Dim cndDic As Dictionary(Of String, Object)

        '' SQL文字列
        Dim selSQL As String = ""

        valDic = New Dictionary(Of String, Object)
        ' cndDic holds the key columns that UpdateData uses to pick the target row; only the
        ' update blocks fill it.
        cndDic = New Dictionary(Of String, Object) '条件用辞書
        ' Captured once, so every row whose source date column is missing falls back to the same
        ' conversion timestamp; a run started at 14:05:09 gives every defaulted LST_ADD_DATE that
        ' same second.
        lst_upd_date = Now.ToString("yyyy/MM/dd HH:mm:ss") '顧客日付セット

        '----------------------------------------------------------------------------
        '' ■1. 各テーブル単位でコピー■
        '----------------------------------------------------------------------------

        '' 基本情報
        selSQL = "SELECT * FROM M_INFO"
        ' Only the first M_INFO row is read (If, not While), and it updates the target info row
        ' located by the source INFO_ID, with a fallback of 1.
        ma1.ExecuteReader(selSQL)
        Dim password As String
        If ma1.Read() Then
            password = ma1("PASSWORD", "")
            cndDic("INFO_ID") = ma1("INFO_ID", 1)
            valDic("DATABASE_VERSION") = ma1("DATABASE_VERSION", "1.0.0.0")     'バージョン
            valDic("DL_TYPE") = ma1("DL_TYPE", 1)               'データリンク
            valDic("PASSWORD") = password                       'パスワード2.0
            valDic("SALES_PASSWORD") = ma1("SALES_PASSWORD", "")                 'パスワード1.x
            ma2.UpdateData("M_INFO", valDic, cndDic, True, False)
            valDic.Clear()
            cndDic.Clear()
        End If
        valDic.Clear()
        cndDic.Clear()

        '' システム設定
        selSQL = "SELECT * FROM M_SYSTEM"
        ma1.ExecuteReader(selSQL)
        ' Same single-row pattern as M_INFO, keyed by SYSTEM_ID with a fallback of 1.
        If ma1.Read() Then
            cndDic("SYSTEM_ID") = ma1("SYSTEM_ID", 1)
            valDic("CONTACT_HEADER") = ma1("CONTACT_HEADER", "")                '連絡事項ヘッダー
            valDic("LIST_ITEM") = ma1("LIST_ITEM", "")           'リスト項目
            valDic("LAST_SORT") = ma1("LAST_SORT", "")           '最後に使用したソート 
            valDic("SPECIAL_ITEM") = ma1("SPECIAL_ITEM", "")             '特殊項目
            ' REPORT_TEMPLATE is not read from the source, so it is written blank.
            valDic("REPORT_TEMPLATE") = ""         '報告書テンプレートパス
            ma2.UpdateData("M_SYSTEM", valDic, cndDic, True, False)

        End If
        valDic.Clear()
        cndDic.Clear()

        '' 顧客マスタ
        selSQL = "SELECT * FROM M_CUSTOMER"
        ' bird2 ends each iteration holding either a formatted date string or DBNull, which is why
        ' it is typed Object.
        Dim bird2 As Object
        Dim date_str As String
        '' 処理
        ma1.ExecuteReader(selSQL)
        ' Each source customer becomes one M_CUSTOMER row plus bare companion rows in
        ' M_CUSTOMER_DETAIL, M_CUSTOMER_SPECIAL and M_CUSTOMER_OTHER; the later blocks only update
        ' those companions, so they rely on these inserts having run first.
        While ma1.Read()

            ' Year and month are joined as text before conversion, so "1980" and "5" become
            ' "19805"; whatever Format.ToShortDateString returns for that text is then tested
            ' below.
            date_str = ma1("BIRTH_YEAR", "").ToString() + ma1("BIRTH_MONTH", "").ToString()
            bird2 = Format.ToShortDateString(date_str)
            ' A result IsDate accepts is rewritten in yyyy/MM/dd HH:mm:ss form; anything else
            ' stores the birth date as NULL rather than failing the row.
            If IsDate(bird2) Then
                bird2 = CDate(bird2).ToString("yyyy/MM/dd HH:mm:ss")
            Else
                bird2 = DBNull.Value
            End If

            customerId = ma1("CUSTOMER_ID", -1)     '顧客ID
            valDic("CUSTOMER_ID") = customerId                                '顧客ID
            valDic("CUSTOMER_TYPE") = ma1("CUSTOMER_TYPE", 0) '顧客種別 
            valDic("CUSTOMER_CODE") = ma1("CUSTOMER_CODE", "")                   '顧客コード
            valDic("CUSTOMER_NAME") = ma1("CUSTOMER_NAME", "")                   '顧客名
            valDic("CUSTOMER_KANA") = ma1("CUSTOMER_KANA", "")                   '顧客名カナ
            valDic("CUSTOMER_RYAKU") = ma1("CUSTOMER_RYAKU", "")                 '顧客名略称 
            valDic("CUSTOMER_RYAKU2") = ma1("CUSTOMER_RYAKU2", "")               '顧客名略称２
            valDic("GENDER") = ma1("GENDER", 3)                 '性別
            valDic("BIRTH_DATE") = bird2                        '誕生日        
            ' The single 1.x TEL column becomes TEL1; TEL2, TEL3, MOBILE_MAIL and URL are blanked
            ' here and filled later from the source M_CUSTOMER_DETAIL rows.
            valDic("TEL1") = ma1("TEL", "")                               'TEL1.x
            valDic("TEL2") = ""     'TEL2        
            valDic("TEL3") = ""     'TEL3        
            valDic("FAX") = ma1("FAX", "")                                   'FAX       
            valDic("MAIL") = ma1("MAIL", "")                                 'MAIL      
            valDic("MOBILE_MAIL") = ""       '携帯メール  
            valDic("URL") = ""                                  'URL       
            valDic("GROUP_ID") = ma1("GROUP_ID", -1)            'グループID   
            ' Both target timestamps are taken from the source LST_ADD_DATE column, falling back
            ' to the run timestamp.
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)      '更新日時
            valDic("LST_UPD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)      '更新日時
            ma2.InsertData("M_CUSTOMER", valDic, True, False)
            valDic.Clear()

            ' At this point valDic holds only CUSTOMER_ID, so the DETAIL and SPECIAL rows are bare
            ' key rows; TANTOU_ID is added just before the OTHER insert, which gives that row the
            ' bracketed "<-1>" staff value.
            valDic("CUSTOMER_ID") = customerId                              '顧客ID
            ma2.InsertData("M_CUSTOMER_DETAIL", valDic, True, False)
            ma2.InsertData("M_CUSTOMER_SPECIAL", valDic, True, False)
            valDic("TANTOU_ID") = "<-1>"
            ma2.InsertData("M_CUSTOMER_OTHER", valDic, True, False)
            ' Clearing here keeps TANTOU_ID out of the next customer's M_CUSTOMER insert, since
            ' the next iteration only overwrites the keys it sets.
            valDic.Clear()
        End While
        valDic.Clear()

        '' 顧客マスタ(詳細)
        selSQL = "SELECT * FROM M_CUSTOMER_DETAIL"
        ma1.ExecuteReader(selSQL)
        ' Each source detail row updates two target rows with the same CUSTOMER_ID: the companion
        ' detail row inserted above and the customer's own M_CUSTOMER row.
        While ma1.Read()
            customerId = ma1("CUSTOMER_ID", 1)      '顧客ID

            valDic("JOB_ID") = ma1("JOB_ID", -1)                'JOB_ID 
            valDic("JOB_NAME") = ma1("JOB_NAME", "")             '役職、職種
            valDic("ZIPCODE") = ma1("ZIPCODE", "")               '郵便番号
            valDic("PREF") = ma1("PREF", -1)                    '都道府県
            valDic("ADDRESS1") = ma1("ADDRESS1", "")             '住所１
            valDic("ADDRESS2") = ma1("ADDRESS2", "")             '住所２
            valDic("TEL1_MEMO") = ma1("TEL1_MEMO", "")           'TEL1メモ
            valDic("TEL2_MEMO") = ma1("TEL2_MEMO", "")           'TEL2メモ
            valDic("TEL3_MEMO") = ma1("TEL3_MEMO", "")           'TEL3メモ
            valDic("FILE_PATH") = ma1("FILE_PATH", "")           '画像パス
            valDic("WORKPLACE_NAME") = ma1("WORKPLACE_NAME", "")          '勤務先　会社名
            valDic("WORKPLACE_KANA") = ma1("WORKPLACE_KANA", "")          '勤務先　会社名カナ
            valDic("WORKPLACE_POST") = ma1("WORKPLACE_POST", "")          '勤務先　役職、職種
            valDic("WORKPLACE_UNIT") = ma1("WORKPLACE_UNIT", "")          '勤務先　部署
            valDic("WORKPLACE_TEL") = ma1("WORKPLACE_TEL", "")           '勤務先　TEL    
            valDic("WORKPLACE_ZIPCODE") = ma1("WORKPLACE_ZIPCODE", "")        '勤務先　郵便番号   
            valDic("WORKPLACE_PREF") = ma1("WORKPLACE_PREF", -1)           '勤務先　都道府県   
            valDic("WORKPLACE_ADDRESS1") = ma1("WORKPLACE_ADDRESS1", "")       '勤務先　住所１
            valDic("WORKPLACE_ADDRESS2") = ma1("WORKPLACE_ADDRESS2", "")       '勤務先　住所２
            ' The condition is set once and reused for both updates, because both target rows are
            ' keyed by the same customer ID.
            cndDic("CUSTOMER_ID") = customerId
            ma2.UpdateData("M_CUSTOMER_DETAIL", valDic, cndDic, True, False)
            valDic.Clear()

            ' In 2.0 these four columns belong to the customer row, so they overwrite the blanks
            ' that the M_CUSTOMER block inserted.
            valDic("TEL2") = ma1("TEL2", "")                               'TEL2        
            valDic("TEL3") = ma1("TEL3", "")                               'TEL3        
            valDic("MOBILE_MAIL") = ma1("MOBILE_MAIL", "")                       '携帯メール        
            valDic("URL") = ma1("URL", "")                           'URL    
            ma2.UpdateData("M_CUSTOMER", valDic, cndDic, True, False)
            valDic.Clear()
        End While
        valDic.Clear()
        cndDic.Clear()

        '' 顧客マスタ(その他)
        selSQL = "SELECT * FROM M_CUSTOMER_OTHER"
        ma1.ExecuteReader(selSQL)
        ' valDic is not cleared per row here, but every row sets the same four keys, so each
        ' update carries only the current row's memo and staff-link values; the TANTOU_ID set at
        ' insert time is not part of this update.
        While ma1.Read()
            customerId = ma1("CUSTOMER_ID", -1)       '顧客ID
            valDic("MEMO1") = ma1("MEMO1", "")                       'メモ１
            valDic("MEMO2") = ma1("MEMO2", "")                    'メモ２  
            valDic("MEMO3") = ma1("MEMO3", "")                    'メモ３  
            valDic("STAFF_LINK") = ma1("STAFF_LINK", "")                  '担当者紐付け
            cndDic("CUSTOMER_ID") = customerId
            ma2.UpdateData("M_CUSTOMER_OTHER", valDic, cndDic, True, False)

        End While
        valDic.Clear()
        cndDic.Clear()

        '' 顧客マスタ(特殊項目)
        selSQL = "SELECT * FROM M_CUSTOMER_SPECIAL"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()
            ' Missing special dates fall back to DBNull rather than the run timestamp, so an empty
            ' date item stays NULL in the target.
            valDic("SPECIAL_DAY1") = ma1("SPECIAL_DAY1", DBNull.Value)                   '日付項目0
            valDic("SPECIAL_DAY2") = ma1("SPECIAL_DAY2", DBNull.Value)                   '日付項目1
            valDic("SPECIAL_DAY3") = ma1("SPECIAL_DAY3", DBNull.Value)                   '日付項目2
            valDic("SPECIAL_TEXT1") = ma1("SPECIAL_TEXT1", "")                   '文字列項目0
            valDic("SPECIAL_TEXT2") = ma1("SPECIAL_TEXT2", "")                   '文字列項目1
            valDic("SPECIAL_TEXT3") = ma1("SPECIAL_TEXT3", "")                   '文字列項目2
            valDic("SPECIAL_TEXT4") = ma1("SPECIAL_TEXT4", "")                   '文字列項目3
            valDic("SPECIAL_TEXT5") = ma1("SPECIAL_TEXT5", "")                   '文字列項目4
            ' The key comes straight from the source row and matches the bare special rows
            ' inserted in the customer loop.
            cndDic("CUSTOMER_ID") = ma1("CUSTOMER_ID", -1)      '条件
            ma2.UpdateData("M_CUSTOMER_SPECIAL", valDic, cndDic, True, False)

        End While
        valDic.Clear()
        cndDic.Clear()

        '' 顧客マスタ(御奉公先)
        selSQL = "SELECT * FROM M_CUSTOMER_OFFICIAL"
        ma1.ExecuteReader(selSQL)
        ' Official entries are inserted as new rows with their source IDs and numbers passed
        ' through, not matched against existing target rows.
        While ma1.Read()
            valDic("CUSTOMER_ID") = ma1("CUSTOMER_ID", -1)                   '顧客ID
            valDic("OFFICIAL_ID") = ma1("OFFICIAL_ID", -1)                   '御奉公先ID
            valDic("OFFICIAL_NO") = ma1("OFFICIAL_NO", -1)                   '御奉公先番号
            valDic("OFFICIAL_CODE") = ma1("OFFICIAL_CODE", "")                   '御奉公先コード
            valDic("OFFICIAL_TYPE_ID") = ma1("OFFICIAL_TYPE_ID", -1)                   '御奉公先タイプID 
            valDic("OFFICIAL_NAME") = ma1("OFFICIAL_NAME", "")                   '御奉公先名
            valDic("OFFICIAL_KANA") = ma1("OFFICIAL_KANA", "")                   '御奉公先名カナ
            valDic("OFFICIAL_TEL") = ma1("OFFICIAL_TEL", "")                   'TEL 
            valDic("OFFICIAL_MAIL") = ma1("OFFICIAL_MAIL", "")                   'MAIL    
            valDic("OFFICIAL_COMPANY_NAME") = ma1("OFFICIAL_COMPANY_NAME", "")                   '会社名
            valDic("OFFICIAL_UNIT") = ma1("OFFICIAL_UNIT", "")                   '部署
            valDic("OFFICIAL_POST") = ma1("OFFICIAL_POST", "")                   '役職
            valDic("OFFICIAL_MEMO") = ma1("OFFICIAL_MEMO", "")                   'メモ
            ma2.InsertData("M_CUSTOMER_OFFICIAL", valDic, True, False)    '追加

        End While
        valDic.Clear()

        '' 会社基本設定
        selSQL = "SELECT * FROM M_COMPANY"
        ma1.ExecuteReader(selSQL)
        ' Single-row update like M_INFO, keyed by COMPANY_ID with a fallback of 1; only the tax
        ' settings and the update time are carried over.
        If ma1.Read() Then
            cndDic("COMPANY_ID") = ma1("COMPANY_ID", 1)
            valDic("TAX") = ma1("TAX", 0)             '消費税種別
            valDic("TAX_DIGIT") = ma1("TAX_DIGIT", 0)           '消費税　端数
            valDic("TAX_ROUND") = ma1("TAX_ROUND", 0)           '消費税　端数処理
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)      '更新日時
            ma2.UpdateData("M_COMPANY", valDic, cndDic, True, False)

        End If
        valDic.Clear()
        cndDic.Clear()

        '' 連絡先フォルダマスタ
        selSQL = "SELECT * FROM M_CONTACT_FOLDER"
        ma1.ExecuteReader(selSQL)
        ' Lookup masters (folders, groups, jobs, official types, products, staff) are inserted
        ' with their source ID columns passed unchanged, matching ID values such as GROUP_ID and
        ' JOB_ID copied into other rows.
        While ma1.Read()
            valDic("CONTACT_FOLDER_ID") = ma1("CONTACT_FOLDER_ID", -1)      '連絡先フォルダID
            valDic("CONTACT_FOLDER_CODE") = ma1("CONTACT_FOLDER_CODE", "")                 '連絡先フォルダコード
            valDic("CONTACT_FOLDER_NAME") = ma1("CONTACT_FOLDER_NAME", "")                 '連絡先フォルダ名 
            valDic("SHARE_TYPE") = ma1("SHARE_TYPE", -1)         '共有区分（作成者のみ・関連担当者・すべて）
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)           '作成日時   
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)           '更新日時
            ' ENABLED is not read from the source folder table; every copied folder is written as
            ' enabled.
            valDic("ENABLED") = 1                               '有効フラグ   
            ma2.InsertData("M_CONTACT_FOLDER", valDic, True, False)

        End While
        valDic.Clear()

        '' グループマスタ
        selSQL = "SELECT * FROM M_GROUP"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()
            valDic("GROUP_ID") = ma1("GROUP_ID", -1)            '商品グループID  
            valDic("GROUP_CODE") = ma1("GROUP_CODE", "")                  '商品グループコード 
            valDic("GROUP_NAME") = ma1("GROUP_NAME", "")                  '商品グループ名
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)           '作成日時       
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)           '更新日時
            valDic("ENABLED") = 1                       '有効フラグ    
            ma2.InsertData("M_GROUP", valDic, True, False)

        End While
        valDic.Clear()

        '' 祝日マスタ
        selSQL = "SELECT * FROM M_HOLIDAY"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()
            ' HOLIDAY_DATE falls back to 0, not to the run timestamp.
            valDic("HOLIDAY_DATE") = ma1("HOLIDAY_DATE", 0)                '年月日 
            valDic("HOLIDAY_NAME") = ma1("HOLIDAY_NAME", "")                '名称
            valDic("HOLIDAY_TYPE") = ma1("HOLIDAY_TYPE", 0)                '祝日区分 
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)               '作成日時   
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)               '更新日時    
            ma2.InsertData("M_HOLIDAY", valDic, True, False)

        End While
        valDic.Clear()

        '' 職種マスタ
        selSQL = "SELECT * FROM M_JOB"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()
            valDic("JOB_ID") = ma1("JOB_ID", -1)            'JOB_ID     
            valDic("JOB_CODE") = ma1("JOB_CODE", "")                  '職種コード  
            valDic("JOB_NAME") = ma1("JOB_NAME", "")                  '職種名
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)           '作成日時   
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)           '更新日時
            valDic("ENABLED") = 1                       '有効フラグ 
            ma2.InsertData("M_JOB", valDic, True, False)

        End While
        valDic.Clear()

        '' 御奉公先タイプマスタ
        selSQL = "SELECT * FROM M_OFFICIAL_TYPE"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()

            valDic("OFFICIAL_TYPE_ID") = ma1("OFFICIAL_TYPE_ID", -1)            '御奉公先タイプID
            valDic("OFFICIAL_TYPE_CODE") = ma1("OFFICIAL_TYPE_CODE", "")                  '御奉公先タイプコード  
            valDic("OFFICIAL_TYPE_NAME") = ma1("OFFICIAL_TYPE_NAME", "")                  '御奉公先タイプ名
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)           '作成日時   
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)           '更新日時
            valDic("ENABLED") = 1                       '有効フラグ 
            ma2.InsertData("M_OFFICIAL_TYPE", valDic, True, False)

        End While
        valDic.Clear()

        '' 商品マスタ
        selSQL = "SELECT * FROM M_PRODUCT"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()
            valDic("PRODUCT_ID") = ma1("PRODUCT_ID", -1)                      '商品ID  
            valDic("PRODUCT_CODE") = ma1("PRODUCT_CODE", "")                      '商品コード  
            valDic("PRODUCT_NAME") = ma1("PRODUCT_NAME", "")                      '商品名
            valDic("PRODUCT_KANA") = ma1("PRODUCT_KANA", "")                      '商品名カナ 
            valDic("PRODUCT_GROUP_ID") = ma1("PRODUCT_GROUP_ID", -1)                 '商品グループID
            valDic("PRICE") = ma1("PRICE", 0)                        '金額
            ' The source MEMO column lands in the target BIKO column.
            valDic("BIKO") = ma1("MEMO", "")                          '備考  
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)                       '作成日時       
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)                       '更新日時
            ' The flag is inverted: a source 0 becomes 1, any other value becomes 0, and a missing
            ' value takes the fallback 9 and so also becomes 0.
            valDic("ENABLED") = If(ma1("ENABLED", 9) = 0, 1, 0) '有効フラグ    
            ma2.InsertData("M_PRODUCT", valDic, True, False)

        End While
        valDic.Clear()

        '' 商品グループマスタ
        selSQL = "SELECT * FROM M_PRODUCT_GROUP"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()
            valDic("GROUP_ID") = ma1("GROUP_ID", -1)              '商品グループID
            valDic("GROUP_CODE") = ma1("GROUP_CODE", "")                    '商品グループコード 
            valDic("GROUP_NAME") = ma1("GROUP_NAME", "")                    '商品グループ名 
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)             '作成日時       
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)             '更新日時
            ' Same inversion as for products: 0 becomes 1, anything else including the fallback 9
            ' becomes 0.
            valDic("ENABLED") = If(ma1("ENABLED", 9) = 0, 1, 0) '有効フラグ   
            ma2.InsertData("M_PRODUCT_GROUP", valDic, True, False)

        End While
        valDic.Clear()

        '' 担当者マスタ
        selSQL = "SELECT * FROM M_TANTOU"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()
            ' Staff rows get blank mail and login fields, permission group 0 and ENABLED 1,
            ' because none of those columns is read from the 1.x table.
            valDic("TANTOU_ID") = ma1("TANTOU_ID", -1)           '担当者ID         
            valDic("TANTOU_CODE") = ma1("TANTOU_CODE", "")                 '担当者コード    
            valDic("TANTOU_NAME") = ma1("TANTOU_NAME", "")                 '担当者名
            valDic("TANTOU_KANA") = ma1("TANTOU_KANA", "")                 '担当者カナ名
            valDic("MAIL") = ""                               'メール       
            valDic("LOGIN_ID") = ""                           'ログインID      
            valDic("LOGIN_PASSWORD") = ""                     'ログインパスワード 
            valDic("PERMISSION") = 0                          '権限グループID    
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)        '作成日時    
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)        '更新日時
            valDic("ENABLED") = 1                         '有効フラグ   
            ma2.InsertData("M_TANTOU", valDic, True, False)

        End While
        valDic.Clear()

        '' 消費税マスタ
        ma2.DeleteData("M_TAX", "", True, False)
        ' DeleteData was called on the target M_TAX just before this, so the copied tax rows are
        ' written only after that delete; no other table in this method is deleted first.
        selSQL = "SELECT * FROM M_TAX"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()
            valDic("TAX_ID") = ma1("TAX_ID", -1)               '消費税ID     
            valDic("TAX_DATE") = ma1("TAX_DATE", lst_upd_date)                 '適用日付     
            valDic("TAX_VALUE") = ma1("TAX_VALUE", 1)             '消費税率
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)         '作成日時     
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)         '更新日時
            ma2.InsertData("M_TAX", valDic, True, False)

        End While
        valDic.Clear()

        '' 連絡事項
        selSQL = "SELECT * FROM T_CONTACT"
        ma1.ExecuteReader(selSQL)
        Dim finish_date, limit_date As Object
        Dim status As Integer
        ' Each 1.x contact is split into one T_CONTACT_HEAD row and one T_CONTACT_BODY row that
        ' share CONTACT_ID.
        While ma1.Read()

            status = ma1("STATUS", 0)       '状況
            finish_date = DBNull.Value      '完了日

            ' A source row with STATUS 1 gets a FINISH_DATE equal to its SDATE2 creation date, or
            ' the run timestamp if SDATE2 is missing; any other status leaves FINISH_DATE NULL.
            If status = 1 Then              '状況が1の場合、作成日を完了日にsetする
                finish_date = ma1("SDATE2", lst_upd_date)    '作成日
            End If

            limit_date = ma1("LIMIT_DATE", "")
            ' Same conversion as the birth date: the limit text goes through
            ' Format.ToShortDateString and is kept only if IsDate accepts the result; otherwise
            ' LIMIT_DATE is stored as NULL.
            limit_date = Format.ToShortDateString(CStr(limit_date))
            If IsDate(limit_date) Then
                limit_date = CDate(limit_date).ToString("yyyy/MM/dd HH:mm:ss")
            Else
                limit_date = DBNull.Value
            End If

            valDic("CONTACT_ID") = ma1("CONTACT_ID", -1)   '連絡事項ID
            valDic("CUSTOMER_ID") = ma1("CUSTOMER_ID", -1)   '顧客ID
            valDic("TITLE") = ma1("TITLE", "")   'タイトル
            valDic("LIMIT_DATE") = limit_date       '期限日/ NULL
            ' Staff references in 2.0 are written in angle brackets, so TANTOU_ID 7 becomes "<7>"
            ' and a missing one "<-1>"; the body's WRITER_ID below keeps the plain number.
            valDic("TANTOU_ID") = String.Format("<{0}>", ma1("TANTOU_ID", -1))   '担当者ID
            ' The source STAFF_NAME column feeds OFFICIAL_NAME.
            valDic("OFFICIAL_NAME") = ma1("STAFF_NAME", "")   '御奉公先名
            valDic("FILE_PATH") = ma1("FILE_PATH", "")   '関連ファイル
            valDic("CONTACT_FOLDER_ID") = ma1("CONTACT_FOLDER_ID", -1)   '連絡先フォルダID
            valDic("STATUS") = ma1("STATUS", 0)      '状況
            valDic("FINISH_DATE") = finish_date     '完了日
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)   '登録日時
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)   '更新日時
            ma2.InsertData("T_CONTACT_HEAD", valDic, True, False)
            valDic.Clear()

            valDic("CONTACT_ID") = ma1("CONTACT_ID", -1)   '連絡事項ID
            ' BODY_ID is fixed at 1 because each source contact yields exactly one body row.
            valDic("BODY_ID") = 1   'ボディID
            valDic("SDATE") = ma1("SDATE2", lst_upd_date)   '作成日
            valDic("WRITER_ID") = ma1("TANTOU_ID", -1)   '記入者ID
            valDic("DETAIL") = ma1("DETAIL", "")   '内容
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)   '登録日時
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)   '更新日時
            ma2.InsertData("T_CONTACT_BODY", valDic, True, False)
            valDic.Clear()

        End While
        valDic.Clear()

        '' イベント情報
        selSQL = "SELECT * FROM T_EVENT"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()

            valDic("EVENT_ID") = ma1("EVENT_ID", -1)     'イベントID
            valDic("CUSTOMER_ID") = ma1("CUSTOMER_ID", -1)     '顧客ID
            valDic("TITLE") = ma1("TITLE", "")     'タイトル
            valDic("SDATE") = ma1("SDATE", lst_upd_date)   '開始年月日
            valDic("REPEAT_MODE") = ma1("REPEAT_MODE", -1)     '繰り返しモード
            valDic("REPEAT_END_DATE") = ma1("REPEAT_END_DATE", lst_upd_date)    '終了年月日
            valDic("IRREGULAR") = ma1("IRREGULAR", "")     '不定期日付
            valDic("DETAIL") = ma1("DETAIL", "")     '内容
            valDic("LAST_DAY") = ma1("LAST_DAY", 0)     '月末設定
            valDic("CALL_RANGE") = ma1("CALL_RANGE", 0)     '発信範囲
            ' TANTOU_ID is not read from the source; every copied event gets the bracketed "<-1>".
            valDic("TANTOU_ID") = "<-1>"   '担当者ID
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)     '登録日時
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)     '更新日時
            ma2.InsertData("T_EVENT", valDic, True, False)

        End While
        valDic.Clear()

        '' イベント情報データ
        selSQL = "SELECT * FROM T_EVENT_DATA"
        ma1.ExecuteReader(selSQL)
        Dim event_finish_date As Object
        Dim event_status As Integer
        While ma1.Read()

            event_status = ma1("STATUS", 0)       '状態
            event_finish_date = DBNull.Value      '完了日

            ' An occurrence with STATUS 1 is treated as finished on its own start date (SDATE, or
            ' the run timestamp if that is missing); any other status leaves FINISH_DATE NULL.
            If event_status = 1 Then              '状態が1の場合、開始年月日を完了日にsetする
                event_finish_date = ma1("SDATE", lst_upd_date)
            End If

            valDic("EVENT_ID") = ma1("EVENT_ID", -1)    'イベントID  
            valDic("SDATE") = ma1("SDATE", lst_upd_date)    '開始年月日
            valDic("IRREGULAR_MEMO") = ma1("IRREGULAR_MEMO", "")    '不定期日メモ
            ' The status written is the value already read above, with a fallback of 0, so STATUS
            ' and FINISH_DATE always agree.
            valDic("STATUS") = event_status                   '状況
            valDic("FINISH_DATE") = event_finish_date         '完了日
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)    '登録日時   
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)    '更新日時
            ma2.InsertData("T_EVENT_DATA", valDic, True, False)

        End While
        valDic.Clear()

        '' 開封カウンタ
        selSQL = "SELECT * FROM T_OPEN_COUNTER"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()

            ' Open counters are copied as they are: window type, count and timestamps.
            valDic("WINDOW_TYPE") = ma1("WINDOW_TYPE", -1)    'ウィンドウ種別
            valDic("OPEN_COUNT") = ma1("OPEN_COUNT", 0)    '開封数
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)  '登録日時
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)  '更新日時
            ma2.InsertData("T_OPEN_COUNTER", valDic, True, False)

        End While
        valDic.Clear()

        '' 売上ヘッダー
        selSQL = "SELECT * FROM T_SALES"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()

            ' Header figures are copied as stored; SUBTOTAL, TAX and TOTAL are not recalculated
            ' from the detail rows.
            valDic("SALES_ID") = ma1("SALES_ID", -1)    '売上ID
            valDic("SALES_DATE") = ma1("SALES_DATE", lst_upd_date)    '売上日付
            valDic("SUBTOTAL") = ma1("SUBTOTAL", 0)    '小計  
            valDic("TAX") = ma1("TAX", 0)    '消費税額
            valDic("ADJUST") = ma1("ADJUST", 0)    '調整金額
            valDic("TOTAL") = ma1("TOTAL", 0)    '合計金額
            valDic("DETAIL_CNT") = ma1("DETAIL_CNT", 0)    '商品数
            valDic("CUSTOMER_ID") = ma1("CUSTOMER_ID", -1)    '顧客ID
            valDic("CUSTOMER_NAME") = ma1("CUSTOMER_NAME", "")    '顧客名
            valDic("CUSTOMER_TANTOU_NAME") = ma1("CUSTOMER_TANTOU_NAME", "")    '顧客担当者名
            valDic("TANTOU_ID") = ma1("TANTOU_ID", -1)    '担当者ID 
            valDic("MEMO") = ma1("MEMO", "")    'メモ
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)    '作成日時
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)    '更新日時
            ma2.InsertData("T_SALES", valDic, True, False)
        End While
        valDic.Clear()

        '' 売上明細
        selSQL = "SELECT * FROM T_SALES_DETAIL"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()

            ' Detail rows keep SALES_ID and PRODUCT_NO from the source, which links them to the
            ' headers inserted above.
            valDic("SALES_ID") = ma1("SALES_ID", -1)    '売上ID
            valDic("PRODUCT_NO") = ma1("PRODUCT_NO", -1)    '商品番号
            valDic("PRODUCT_ID") = ma1("PRODUCT_ID", -1)    '商品ID
            valDic("PRODUCT_NAME") = ma1("PRODUCT_NAME", "")    '商品名 
            valDic("PRODUCT_KANA") = ma1("PRODUCT_KANA", "")    '商品カナ
            valDic("AMOUNT") = ma1("AMOUNT", 0)    '数量   
            valDic("COST") = ma1("COST", 0)    '原価   
            valDic("PRICE") = ma1("PRICE", 0)    '単価   
            ma2.InsertData("T_SALES_DETAIL", valDic, True, False)

        End While
        valDic.Clear()

        '' 予定マスタ
        selSQL = "SELECT * FROM T_SCHEDULE"
        ma1.ExecuteReader(selSQL)
        While ma1.Read()
            valDic("SCHEDULE_ID") = ma1("SCHEDULE_ID", -1)    'スケジュールID
            ' START_DATE falls back to the literal "20000101" instead of the run timestamp used by
            ' most other date columns.
            valDic("START_DATE") = ma1("START_DATE", "20000101")    '開始年月日
            valDic("CUSTOMER_ID") = ma1("CUSTOMER_ID", -1)    '顧客ID
            valDic("CUSTOMER_NAME") = ma1("CUSTOMER_NAME", "")    '顧客名
            valDic("PLACE") = ma1("PLACE", "")    '場所
            valDic("TITLE") = ma1("TITLE", "")    'タイトル
            valDic("DETAIL") = ma1("DETAIL", "")    '内容
            valDic("STATUS") = ma1("STATUS", 0)    '状況
            valDic("ALL_DAY_SETTING") = ma1("ALL_DAY_SETTING", 0)    '全日設定フラグ
            valDic("CONTACT_TYPE_ID") = ma1("CONTACT_TYPE_ID", -1)    '用件ID
            ' Uses the same bracketed staff format as contacts, so -1 becomes "<-1>".
            valDic("TANTOU_ID") = String.Format("<{0}>", ma1("TANTOU_ID", -1))    '担当者ID
            valDic("CONTACT_TYPE_ID") = ma1("CONTACT_TYPE_ID", -1)    '用件ID
            valDic("REGISTER_CONTACT") = ma1("REGISTER_CONTACT", 0)    '連絡事項登録フラグ
            valDic("REGISTERED_CONTACT_ID") = ma1("REGISTERED_CONTACT_ID", -1)    '登録済み連絡事項ID
            ' SHARE_TYPE is not read from the source; every copied schedule gets 1.
            valDic("SHARE_TYPE") = 1    '共有区分   
            valDic("LST_ADD_DATE") = ma1("LST_ADD_DATE", lst_upd_date)    '登録日時
            valDic("LST_UPD_DATE") = ma1("LST_UPD_DATE", lst_upd_date)    '更新日時
            ma2.InsertData("T_SCHEDULE", valDic, True, False)

        End While
        valDic.Clear()

        '----------------------------------------------------------------------------
        '' ■2. 最後にバージョンチェンジ■
        '----------------------------------------------------------------------------
        valDic("DATABASE_VERSION") = "2.0.0.0"
        ' This overload gets no condition dictionary. The version stamp and the Commit after it
        ' run only after every block above, and nothing in this method catches exceptions, so a
        ' failure in any earlier block skips both.
        ma2.UpdateData("M_INFO", valDic, True, False, False)

        'コミット
        ma2.Commit()


    End Sub

#End Region

#End Region



#End Region
End Module
End Namespace
