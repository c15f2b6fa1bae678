' Upgrades an Access database file through OLE DB, one version step at a time, and each step shown
' here ends by writing its version string into M_INFO.DATABASE_VERSION. The updateFor2_1_3,
' updateFor2_1_4 and updateFor2_1_5 wrappers share one pattern. Each shows a caution, opens the
' file at dest_name as Admin with the configured password, hands the open connection to a matching
' Sub worker, and commits only if that worker returns. On any exception they report a
' step-specific code string, clear MySetting.ShowErrorMessage, call DeleteTemp on the file and
' rethrow. The 2.1.2 and 2.1.3 workers first probe for a table with a SELECT and treat an
' OleDbException as the sign that the schema change is still needed, so a second run on an
' upgraded file only rewrites the version. The 2.1.3 worker seeds M_SEQUENCE from the highest
' M_CUSTOMER id and the 2.1.4 worker resyncs it, so 2.1.3 must run first.
Imports System.Data.OleDb
Imports Fensavex.DB.MDBAssist

Namespace Utility
Partial Public Module ComUpdate

    ''' <summary>
    ''' Applies the 2.1.2 schema change on the already-open connection ma and leaves committing to
    ''' the caller. The whole change is gated on one probe of M_PAYEE. When that SELECT fails with
    ''' an OleDbException, every statement is gathered into sql_list and run in order. When it
    ''' succeeds, only the version update at the end runs.
    ''' </summary>
    Private Sub updateFor2_1_2Sub(ByVal ma As Fensavex.DB.MDBAssist)
        Dim sql As String = ""
        ' Statements run in the order they are added, and that order matters. The ALTER TABLE on
        ' T_SALES must come before the UPDATE that fills WRITER_ID, and each CREATE must come
        ' before the INSERTs into that table.
        Dim sql_list As New List(Of String)
        ' Only an OleDbException from the probe leads into the migration; any other exception type
        ' is not caught here and propagates to the caller.
        Try
            'テーブルチェック
            ma.ExecuteReader("SELECT PAYEE_ID FROM M_PAYEE")
            ' The row is read and discarded, so the probe passes even when M_PAYEE exists but is
            ' empty; only the table's existence decides whether the block below runs.
            ma.Read()

        Catch ex As OleDbException
            '''''''''''''''''''''''''''''''''''''''''''''''''''''
            'テーブル生成'''''''''''''''''''''''''''''''''''''''''
            '''''''''''''''''''''''''''''''''''''''''''''''''''''
            '受注ステータスマスタ
            sql = " CREATE TABLE M_ORDER_STATUS ( " & _
                                " [ORDER_STATUS_ID] INT PRIMARY KEY " & _
                                ",[ORDER_STATUS_CODE] TEXT(15) " & _
                                ",[ORDER_STATUS_NAME] TEXT(20) " & _
                                ",[LST_ADD_DATE] DATETIME " & _
                                ",[LST_UPD_DATE] DATETIME " & _
                                ",[ENABLED] INT " & _
                                ");"
            ' M_ORDER_STATUS sets the layout that most status masters here share: an INT id as
            ' primary key, a short code and name, two DATETIME stamps and an ENABLED flag. The
            ' INSERTs further down give values by position in exactly this column order.
            sql_list.Add(sql)
            '送り先マスタ
            sql = " CREATE TABLE M_PAYEE ( " & _
                                " [PAYEE_ID] INT PRIMARY KEY " & _
                                ",[PAYEE_CODE] TEXT(15) " & _
                                ",[PAYEE_NAME] TEXT(20) " & _
                                ",[PAYEE_TYPE] INT " & _
                                ",[BANK_NAME] TEXT(30) " & _
                                ",[BRANCH_NAME] TEXT(50) " & _
                                ",[ACCOUNT_TYPE] TEXT(50) " & _
                                ",[ACCOUNT_NO] TEXT(50) " & _
                                ",[ACCOUNT_NAME] TEXT(50) " & _
                                ",[LST_ADD_DATE] DATETIME " & _
                                ",[LST_UPD_DATE] DATETIME " & _
                                ",[ENABLED] INT " & _
                                ");"
            ' Once M_PAYEE is created, the probe above succeeds on later runs, so this table name
            ' and the probe's column PAYEE_ID must stay in step.
            sql_list.Add(sql)
            '商品ステータスマスタ
            sql = " CREATE TABLE M_PRODUCT_STATUS ( " & _
                                " [PRODUCT_STATUS_TYPE] INT " & _
                                ",[PRODUCT_STATUS_ID] INT " & _
                                ",[PRODUCT_STATUS_CODE] TEXT(15) " & _
                                ",[PRODUCT_STATUS_NAME] TEXT(20) " & _
                                ",[LST_ADD_DATE] DATETIME " & _
                                ",[LST_UPD_DATE] DATETIME " & _
                                ",[ENABLED] INT " & _
                                ",CONSTRAINT PrimaryKey PRIMARY KEY([PRODUCT_STATUS_TYPE], [PRODUCT_STATUS_ID]) );"
            ' M_PRODUCT_STATUS is keyed on the pair (PRODUCT_STATUS_TYPE, PRODUCT_STATUS_ID), so
            ' the same id may appear once per type; the rows seeded below all use type 2 with ids
            ' 0, 1 and 9. The constraint name PrimaryKey recurs on other tables, which Access
            ' allows because index names are scoped to their table.
            sql_list.Add(sql)
            '売上ステータスマスタ
            sql = " CREATE TABLE M_SALES_STATUS ( " & _
                                " [SALES_STATUS_ID] INT PRIMARY KEY " & _
                                ",[SALES_STATUS_CODE] TEXT(15) " & _
                                ",[SALES_STATUS_NAME] TEXT(20) " & _
                                ",[LST_ADD_DATE] DATETIME " & _
                                ",[LST_UPD_DATE] DATETIME " & _
                                ",[ENABLED] INT " & _
                                ");"
            ' M_SALES_STATUS follows the same six-value positional layout as M_ORDER_STATUS, so
            ' its seed INSERTs have the same shape.
            sql_list.Add(sql)
            '売上種別マスタ
            sql = " CREATE TABLE M_SALES_TYPE ( " & _
                                " [SALES_TYPE_ID] INT PRIMARY KEY " & _
                                ",[SALES_TYPE_CODE] TEXT(15) " & _
                                ",[SALES_TYPE_NAME] TEXT(20) " & _
                                ",[MINUS_TYPE] INT " & _
                                ",[LST_ADD_DATE] DATETIME " & _
                                ",[LST_UPD_DATE] DATETIME " & _
                                ",[ENABLED] INT " & _
                                ");"
            ' MINUS_TYPE is the one extra column compared with the other status masters, so the
            ' M_SALES_TYPE INSERTs below carry seven values. The seed rows set it to 0 for id 1
            ' and 1 for id 2.
            sql_list.Add(sql)
            '請求ステータスマスタ
            sql = " CREATE TABLE M_SEIKYU_STATUS ( " & _
                                " [SEIKYU_STATUS_ID] INT PRIMARY KEY " & _
                                ",[SEIKYU_STATUS_CODE] TEXT(15) " & _
                                ",[SEIKYU_STATUS_NAME] TEXT(20) " & _
                                ",[LST_ADD_DATE] DATETIME " & _
                                ",[LST_UPD_DATE] DATETIME " & _
                                ",[ENABLED] INT " & _
                                ");"
            ' M_SEIKYU_STATUS is seeded below with ids 1, 2, 3 and 9, matching the id gap used in
            ' M_ORDER_STATUS.
            sql_list.Add(sql)
            '見積-受注
            sql = " CREATE TABLE T_MITSUMORI_ORDER ( " & _
                                " [MITSUMORI_ID] INT " & _
                                ",[ORDER_ID] INT " & _
                                ",[LST_ADD_DATE] DATETIME " & _
                                ",[LST_UPD_DATE] DATETIME " & _
                                ",CONSTRAINT PrimaryKey PRIMARY KEY([MITSUMORI_ID], [ORDER_ID]) );"
            ' T_MITSUMORI_ORDER and the other two-id link tables (T_ORDER_SALES, T_SALES_SEIKYU,
            ' T_SEIKYU_NYUKIN) hold one row per linked pair. Their composite key rejects a
            ' repeated pair but lets either id appear in many rows.
            sql_list.Add(sql)
            '入金
            sql = " CREATE TABLE T_NYUKIN ( " & _
                                " [NYUKIN_ID] INT PRIMARY KEY " & _
                                ",[NYUKIN_CODE] TEXT(20) " & _
                                ",[NYUKIN_DATE] DATETIME " & _
                                ",[NYUKIN_STATUS] INT " & _
                                ",[NYUKIN_TYPE] INT " & _
                                ",[TOTAL] MONEY " & _
                                ",[CUSTOMER_ID] INT " & _
                                ",[CUSTOMER_NAME] TEXT(30) " & _
                                ",[TANTOU_ID] INT " & _
                                ",[WRITER_ID] INT " & _
                                ",[SEIKYU_ID] INT " & _
                                ",[MEMO] MEMO " & _
                                ",[LST_ADD_DATE] DATETIME " & _
                                ",[LST_UPD_DATE] DATETIME " & _
                                ");"
            ' T_NYUKIN has the single-column key NYUKIN_ID. The rows of T_NYUKIN_DETAIL created
            ' next refer back to it by the same id.
            sql_list.Add(sql)
            '入金明細
            sql = " CREATE TABLE T_NYUKIN_DETAIL ( " & _
                                " [NYUKIN_ID] INT " & _
                                ",[DEPOSIT_TYPE_ID] INT " & _
                                ",[PRICE] MONEY " & _
                                ",[MEMO] MEMO " & _
                                ",CONSTRAINT PrimaryKey PRIMARY KEY([NYUKIN_ID], [DEPOSIT_TYPE_ID]) );"
            ' DEPOSIT_TYPE_ID is part of the key, so a given NYUKIN_ID can have at most one detail
            ' row per deposit type.
            sql_list.Add(sql)
            '受注テーブル生成
            sql = " CREATE TABLE T_ORDER ( " & _
                                " [ORDER_ID] INT PRIMARY KEY " & _
                                ",[ORDER_CODE] TEXT(20) " & _
                                ",[ORDER_DATE] DATETIME " & _
                                ",[ORDER_STATUS] INT " & _
                                ",[ORDER_TYPE] INT " & _
                                ",[KENMEI] TEXT(50) " & _
                                ",[SUBTOTAL] MONEY " & _
                                ",[TAX] MONEY " & _
                                ",[ADJUST] MONEY " & _
                                ",[TOTAL] MONEY " & _
                                ",[DETAIL_CNT] INT " & _
                                ",[CUSTOMER_ID] INT " & _
                                ",[CUSTOMER_NAME] TEXT(30) " & _
                                ",[CUSTOMER_RYAKU] TEXT(30) " & _
                                ",[CUSTOMER_TEL] TEXT(30) " & _
                                ",[CUSTOMER_ZIPCODE] TEXT(10) " & _
                                ",[CUSTOMER_PREF] INT " & _
                                ",[CUSTOMER_ADDRESS1] TEXT(100) " & _
                                ",[CUSTOMER_ADDRESS2] TEXT(100) " & _
                                ",[CUSTOMER_TANTOU_NAME] TEXT(20) " & _
                                ",[CUSTOMER_DEPOSIT_TYPE] INT " & _
                                ",[NOUHIN_ZIPCODE] TEXT(10) " & _
                                ",[NOUHIN_PREF] INT " & _
                                ",[NOUHIN_ADDRESS1] TEXT(100) " & _
                                ",[NOUHIN_ADDRESS2] TEXT(100) " & _
                                ",[NOUHIN_TANTOU] TEXT(20) " & _
                                ",[NOUHIN_TEL] TEXT(30) " & _
                                ",[SEIKYU_ZIPCODE] TEXT(10) " & _
                                ",[SEIKYU_PREF] INT " & _
                                ",[SEIKYU_ADDRESS1] TEXT(100) " & _
                                ",[SEIKYU_ADDRESS2] TEXT(100) " & _
                                ",[SEIKYU_TANTOU] TEXT(20) " & _
                                ",[SEIKYU_TEL] TEXT(30) " & _
                                ",[TANTOU_ID] INT " & _
                                ",[WRITER_ID] INT " & _
                                ",[NOUNYU_LIMIT] TEXT(50) " & _
                                ",[NOUNYU_BASYO] TEXT(50) " & _
                                ",[YUUKOU_LIMIT] TEXT(50) " & _
                                ",[SHIHARAI_JYOUKEN] TEXT(50) " & _
                                ",[HACCHU_CODE] TEXT(50) " & _
                                ",[NOUHIN_DATE] TEXT(50) " & _
                                ",[MEMO] MEMO " & _
                                ",[FILE_PATH] MEMO " & _
                                ",[LST_ADD_DATE] DATETIME " & _
                                ",[LST_UPD_DATE] DATETIME " & _
                                ");"
            ' T_ORDER keeps its own copies of the CUSTOMER_*, NOUHIN_* and SEIKYU_* columns, not
            ' only CUSTOMER_ID. Matching columns with the same types and sizes are added to
            ' M_CUSTOMER_SALES and T_SALES below and repeated in T_SEIKYU.
            sql_list.Add(sql)
            '受注明細テーブル生成
            sql = " CREATE TABLE T_ORDER_DETAIL ( " & _
                                " [ORDER_ID] INT " & _
                                ",[PRODUCT_NO] INT " & _
                                ",[PRODUCT_ID] INT " & _
                                ",[PRODUCT_NAME] TEXT(30) " & _
                                ",[PRODUCT_KANA] TEXT(30) " & _
                                ",[PRODUCT_STATUS] INT " & _
                                ",[AMOUNT] INT " & _
                                ",[UNIT] TEXT(50) " & _
                                ",[COST] MONEY " & _
                                ",[PRICE] MONEY " & _
                                ",[PRICE_TYPE] INT " & _
                                ",[BIKO] MEMO " & _
                                ",CONSTRAINT PrimaryKey PRIMARY KEY([ORDER_ID], [PRODUCT_NO]) );"
            ' T_ORDER_DETAIL is keyed on (ORDER_ID, PRODUCT_NO), so PRODUCT_NO numbers the lines
            ' within one order and may repeat across orders.
            sql_list.Add(sql)
            '受注見積ｿｰｽ印字テーブル生成
            sql = " CREATE TABLE T_ORDER_PRINT ( " & _
                                " [ORDER_ID] INT " & _
                                ",[INDEX] INT " & _
                                ",[TYPE] INT " & _
                                ",[NO] INT " & _
                                ",[NAME] TEXT(255) " & _
                                ",CONSTRAINT PrimaryKey PRIMARY KEY([ORDER_ID], [INDEX]) );"
            ' Each *_PRINT table keys its rows on the owner id plus INDEX, allowing one TEXT(255)
            ' NAME per index position for each owner.
            sql_list.Add(sql)
            '受注-売上
            sql = " CREATE TABLE T_ORDER_SALES ( " & _
                                " [ORDER_ID] INT " & _
                                ",[SALES_ID] INT " & _
                                ",[LST_ADD_DATE] DATETIME " & _
                                ",[LST_UPD_DATE] DATETIME " & _
                                ",CONSTRAINT PrimaryKey PRIMARY KEY([ORDER_ID], [SALES_ID]) );"
            sql_list.Add(sql)
            '売上ｿｰｽ印字テーブル生成
            sql = " CREATE TABLE T_SALES_PRINT ( " & _
                                " [SALES_ID] INT " & _
                                ",[INDEX] INT " & _
                                ",[TYPE] INT " & _
                                ",[NO] INT " & _
                                ",[NAME] TEXT(255) " & _
                                ",CONSTRAINT PrimaryKey PRIMARY KEY([SALES_ID], [INDEX]) );"
            sql_list.Add(sql)
            '売上-請求
            sql = " CREATE TABLE T_SALES_SEIKYU ( " & _
                                " [SALES_ID] INT " & _
                                ",[SEIKYU_ID] INT " & _
                                ",[LST_ADD_DATE] DATETIME " & _
                                ",[LST_UPD_DATE] DATETIME " & _
                                ",CONSTRAINT PrimaryKey PRIMARY KEY([SALES_ID], [SEIKYU_ID]) );"
            sql_list.Add(sql)
            '請求
            sql = " CREATE TABLE T_SEIKYU ( " & _
                                " [SEIKYU_ID] INT PRIMARY KEY " & _
                                ",[SEIKYU_CODE] TEXT(20) " & _
                                ",[SEIKYU_DATE] DATETIME " & _
                                ",[SEIKYU_STATUS] INT " & _
                                ",[SEIKYU_TYPE] INT " & _
                                ",[KENMEI] TEXT(50) " & _
                                ",[SUBTOTAL] MONEY " & _
                                ",[TAX] MONEY " & _
                                ",[ADJUST] MONEY " & _
                                ",[TOTAL] MONEY " & _
                                ",[DETAIL_CNT] INT " & _
                                ",[CUSTOMER_ID] INT " & _
                                ",[CUSTOMER_NAME] TEXT(30) " & _
                                ",[CUSTOMER_RYAKU] TEXT(30) " & _
                                ",[CUSTOMER_TEL] TEXT(30) " & _
                                ",[CUSTOMER_ZIPCODE] TEXT(10) " & _
                                ",[CUSTOMER_PREF] INT " & _
                                ",[CUSTOMER_ADDRESS1] TEXT(100) " & _
                                ",[CUSTOMER_ADDRESS2] TEXT(100) " & _
                                ",[CUSTOMER_TANTOU_NAME] TEXT(20) " & _
                                ",[CUSTOMER_DEPOSIT_TYPE] INT " & _
                                ",[NOUHIN_ZIPCODE] TEXT(10) " & _
                                ",[NOUHIN_PREF] INT " & _
                                ",[NOUHIN_ADDRESS1] TEXT(100) " & _
                                ",[NOUHIN_ADDRESS2] TEXT(100) " & _
                                ",[NOUHIN_TANTOU] TEXT(20) " & _
                                ",[NOUHIN_TEL] TEXT(30) " & _
                                ",[SEIKYU_ZIPCODE] TEXT(10) " & _
                                ",[SEIKYU_PREF] INT " & _
                                ",[SEIKYU_ADDRESS1] TEXT(100) " & _
                                ",[SEIKYU_ADDRESS2] TEXT(100) " & _
                                ",[SEIKYU_TANTOU] TEXT(20) " & _
                                ",[SEIKYU_TEL] TEXT(30) " & _
                                ",[TANTOU_ID] INT " & _
                                ",[WRITER_ID] INT " & _
                                ",[HACCHU_CODE] TEXT(50) " & _
                                ",[NOUHIN_DATE] TEXT(50) " & _
                                ",[MEMO] MEMO " & _
                                ",[FILE_PATH] MEMO " & _
                                ",[LST_ADD_DATE] DATETIME " & _
                                ",[LST_UPD_DATE] DATETIME " & _
                                ");"
            ' T_SEIKYU repeats T_ORDER's columns except NOUNYU_LIMIT, NOUNYU_BASYO, YUUKOU_LIMIT
            ' and SHIHARAI_JYOUKEN. It uses SEIKYU_* in place of ORDER_* for its own id, code,
            ' date, status and type.
            sql_list.Add(sql)
            '請求明細テーブル生成
            sql = " CREATE TABLE T_SEIKYU_DETAIL ( " & _
                                " [SEIKYU_ID] INT " & _
                                ",[PRODUCT_NO] INT " & _
                                ",[PRODUCT_ID] INT " & _
                                ",[PRODUCT_NAME] TEXT(30) " & _
                                ",[PRODUCT_KANA] TEXT(30) " & _
                                ",[AMOUNT] INT " & _
                                ",[UNIT] TEXT(50) " & _
                                ",[COST] MONEY " & _
                                ",[PRICE] MONEY " & _
                                ",[PRICE_TYPE] INT " & _
                                ",[BIKO] MEMO " & _
                                ",CONSTRAINT PrimaryKey PRIMARY KEY([SEIKYU_ID], [PRODUCT_NO]) );"
            ' T_SEIKYU_DETAIL has the same key pattern and columns as T_ORDER_DETAIL, except that
            ' it has no PRODUCT_STATUS column.
            sql_list.Add(sql)
            '請求印字テーブル生成
            sql = " CREATE TABLE T_SEIKYU_PRINT ( " & _
                                " [SEIKYU_ID] INT " & _
                                ",[INDEX] INT " & _
                                ",[TYPE] INT " & _
                                ",[NO] INT " & _
                                ",[NAME] TEXT(255) " & _
                                ",CONSTRAINT PrimaryKey PRIMARY KEY([SEIKYU_ID], [INDEX]) );"
            sql_list.Add(sql)
            '請求-入金
            sql = " CREATE TABLE T_SEIKYU_NYUKIN ( " & _
                                " [SEIKYU_ID] INT " & _
                                ",[NYUKIN_ID] INT " & _
                                ",[LST_ADD_DATE] DATETIME " & _
                                ",[LST_UPD_DATE] DATETIME " & _
                                ",CONSTRAINT PrimaryKey PRIMARY KEY([SEIKYU_ID], [NYUKIN_ID]) );"
            sql_list.Add(sql)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''
            'カラム追加'''''''''''''''''''''''''''''''''''''''''''
            '''''''''''''''''''''''''''''''''''''''''''''''''''''
            '自社情報テーブル
            sql = "ALTER TABLE M_COMPANY ADD COLUMN [PAYEE_ID] INT;"
            ' An ADD COLUMN fails if the column already exists. This is one reason the block
            ' depends on the M_PAYEE probe, so that it does not run against a file that already
            ' has this schema.
            sql_list.Add(sql)
            'コンフィグテーブル
            sql = "ALTER TABLE M_CONFIG ADD COLUMN [MENU_SELECT] INT;"
            sql_list.Add(sql)
            '得意先マスタ
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [NOUHIN_ZIPCODE] TEXT(10);"
            ' The NOUHIN_* and SEIKYU_* columns added to M_CUSTOMER_SALES take the same types and
            ' sizes as the matching columns of T_ORDER and T_SEIKYU.
            sql_list.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [NOUHIN_PREF] INT;"
            sql_list.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [NOUHIN_ADDRESS1] TEXT(100);"
            sql_list.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [NOUHIN_ADDRESS2] TEXT(100);"
            sql_list.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [NOUHIN_TANTOU] TEXT(20);"
            sql_list.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [NOUHIN_TEL] TEXT(30);"
            sql_list.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [SEIKYU_ZIPCODE] TEXT(10);"
            sql_list.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [SEIKYU_PREF] INT;"
            sql_list.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [SEIKYU_ADDRESS1] TEXT(100);"
            sql_list.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [SEIKYU_ADDRESS2] TEXT(100);"
            sql_list.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [SEIKYU_TANTOU] TEXT(20);"
            sql_list.Add(sql)
            sql = "ALTER TABLE M_CUSTOMER_SALES ADD COLUMN [SEIKYU_TEL] TEXT(30);"
            sql_list.Add(sql)
            '見積
            sql = "ALTER TABLE T_MITSUMORI ADD COLUMN [WRITER_ID] INT;"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_MITSUMORI ADD COLUMN [MEMO] MEMO;"
            sql_list.Add(sql)
            '売上
            sql = "ALTER TABLE T_SALES ADD COLUMN [SALES_CODE] TEXT(20);"
            ' T_SALES gains SALES_CODE, SALES_STATUS, SALES_TYPE and address columns matching
            ' T_ORDER. Existing rows hold Null in each new column, and of these the UPDATE below
            ' fills only WRITER_ID.
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [SALES_STATUS] INT;"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [SALES_TYPE] INT;"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [KENMEI] TEXT(50);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [CUSTOMER_RYAKU] TEXT(30);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [CUSTOMER_TEL] TEXT(30);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [CUSTOMER_ZIPCODE] TEXT(10);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [CUSTOMER_PREF] INT;"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [CUSTOMER_ADDRESS1] TEXT(100);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [CUSTOMER_ADDRESS2] TEXT(100);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [CUSTOMER_DEPOSIT_TYPE] INT;"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [NOUHIN_ZIPCODE] TEXT(10);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [NOUHIN_PREF] INT;"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [NOUHIN_ADDRESS1] TEXT(100);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [NOUHIN_ADDRESS2] TEXT(100);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [NOUHIN_TANTOU] TEXT(20);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [NOUHIN_TEL] TEXT(30);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [SEIKYU_ZIPCODE] TEXT(10);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [SEIKYU_PREF] INT;"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [SEIKYU_ADDRESS1] TEXT(100);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [SEIKYU_ADDRESS2] TEXT(100);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [SEIKYU_TANTOU] TEXT(20);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [SEIKYU_TEL] TEXT(30);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [WRITER_ID] INT;"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [HACCHU_CODE] TEXT(50);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [NOUHIN_DATE] TEXT(50);"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES ADD COLUMN [FILE_PATH] MEMO;"
            sql_list.Add(sql)
            '売上明細
            sql = "ALTER TABLE T_SALES_DETAIL ADD COLUMN [UNIT] TEXT(50);"
            ' With UNIT, PRICE_TYPE and BIKO added, T_SALES_DETAIL gains the same three columns
            ' that the new T_ORDER_DETAIL and T_SEIKYU_DETAIL tables carry.
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES_DETAIL ADD COLUMN [PRICE_TYPE] INT;"
            sql_list.Add(sql)
            sql = "ALTER TABLE T_SALES_DETAIL ADD COLUMN [BIKO] MEMO;"
            sql_list.Add(sql)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''
            'テーブル更新'''''''''''''''''''''''''''''''''''''''''
            '''''''''''''''''''''''''''''''''''''''''''''''''''''
            '売上の作成者更新
            sql = "UPDATE T_SALES SET WRITER_ID = TANTOU_ID;"
            ' There is no WHERE clause, so every existing T_SALES row gets WRITER_ID equal to its
            ' own TANTOU_ID. For example, a row with TANTOU_ID 3 ends with WRITER_ID 3, and a Null
            ' TANTOU_ID stays Null.
            sql_list.Add(sql)
            '''''''''''''''''''''''''''''''''''''''''''''''''''''
            'データテーブル更新'''''''''''''''''''''''''''''''''''
            '''''''''''''''''''''''''''''''''''''''''''''''''''''
            '受注ステータスマスタ
            sql = "INSERT INTO M_ORDER_STATUS VALUES (1, '1', '受注', #01/01/2012#, #01/01/2012#, 1);"
            ' Values are positional: id, code, name, the two stamps as Access # date literals,
            ' then ENABLED. Ids and codes agree, and ids 4 to 8 are left unused before 9.
            sql_list.Add(sql)
            sql = "INSERT INTO M_ORDER_STATUS VALUES (2, '2', '受注完了', #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_ORDER_STATUS VALUES (3, '3', '売上', #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_ORDER_STATUS VALUES (9, '9', 'ｷｬﾝｾﾙ', #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            '商品ステータスマスタ（納品済み）
            sql = "INSERT INTO M_PRODUCT_STATUS VALUES (2, 0, '0', '未', #01/01/2012#, #01/01/2012#, 1);"
            ' All three product status rows use type 2, so other type values remain free for ids
            ' 0, 1 and 9 under the composite key.
            sql_list.Add(sql)
            sql = "INSERT INTO M_PRODUCT_STATUS VALUES (2, 1, '1', '納品済み', #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_PRODUCT_STATUS VALUES (2, 9, '9', 'ｷｬﾝｾﾙ', #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            '売上ステータスマスタ
            sql = "INSERT INTO M_SALES_STATUS VALUES (1, '1', '売上', #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_SALES_STATUS VALUES (2, '2', '請求', #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            '売上種別マスタ
            sql = "INSERT INTO M_SALES_TYPE VALUES (1, '1', '売上', 0, #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_SALES_TYPE VALUES (2, '2', '返品', 1, #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            '請求ステータスマスタ
            sql = "INSERT INTO M_SEIKYU_STATUS VALUES (1, '1', '請求', #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_SEIKYU_STATUS VALUES (2, '2', '一部入金', #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_SEIKYU_STATUS VALUES (3, '3', '入金完了', #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_SEIKYU_STATUS VALUES (9, '9', 'ｷｬﾝｾﾙ', #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            '入金種別データテーブル更新
            sql = "INSERT INTO M_DEPOSIT_TYPE VALUES (1, '01', '現金', 0, #01/01/2012#, #01/01/2012#, 1);"
            ' M_DEPOSIT_TYPE is not created in this block, so it must already exist with seven
            ' columns in this order. Codes '01' to '04' appear twice: for ids 1 to 4, whose fourth
            ' value is 0, and again for ids 5 to 8, whose fourth value is 1. A code is therefore
            ' unique only together with that column, while ids stay unique across all nine rows.
            sql_list.Add(sql)
            sql = "INSERT INTO M_DEPOSIT_TYPE VALUES (2, '02', '振込', 0, #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_DEPOSIT_TYPE VALUES (3, '03', '小切手', 0, #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_DEPOSIT_TYPE VALUES (4, '04', '手形', 0, #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_DEPOSIT_TYPE VALUES (5, '01', '値引き', 1, #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_DEPOSIT_TYPE VALUES (6, '02', '手数料', 1, #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_DEPOSIT_TYPE VALUES (7, '03', '振込手数料', 1, #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_DEPOSIT_TYPE VALUES (8, '04', '相殺', 1, #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            sql = "INSERT INTO M_DEPOSIT_TYPE VALUES (9, '05', 'その他', 1, #01/01/2012#, #01/01/2012#, 1);"
            sql_list.Add(sql)
            ' The statements run one by one in list order. The first failure ends the loop, and
            ' because this loop sits in the Catch rather than the Try, the exception propagates to
            ' the caller and the remaining statements never run.
            For Each sql In sql_list
                ma.ExecuteNonQuery(sql, True, False)
            Next

        End Try

        'バージョン情報テーブル更新
        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.1.2.0';"
        sql_list.Add(sql)
        ma.ExecuteNonQuery(sql, True, False)

    End Sub

    ''' <summary>
    ''' Runs the 2.1.3 step against the file at dest_name. Commit is the last call inside Using, so
    ''' it is reached only when updateFor2_1_3Sub returns normally. An exception from the open or
    ''' from the worker skips it and goes to the Catch.
    ''' </summary>
    Private Sub updateFor2_1_3(ByVal dest_name As String)
        ' The caution is shown before the file is opened, so the user sees it even when opening
        ' fails.
        Call ShowCautionMessage()

        Try
            ' The connection is opened as Admin with MySetting.DataBasePassword, and the three
            ' OpenMode values are summed into one mode argument. The Using block disposes ma on
            ' both the normal and the exception path.
            Using ma As New Fensavex.DB.MDBAssist( _
                dest_name, "", "Admin", MySetting.DataBasePassword, _
                  Fensavex.DB.MDBAssist.OpenMode.dbEncrypt + Fensavex.DB.MDBAssist.OpenMode.dbExclusive + Fensavex.DB.MDBAssist.OpenMode.dbSharedAsNeeded)
                'SQL実行
                updateFor2_1_3Sub(ma)
                ma.Commit()
            End Using
        Catch ex As Exception
            ' Each step passes vbCrLf and its own code string into ERROR_MSG, so the message shown
            ' identifies which step failed.
            Dim msg As String = String.Format(ERROR_MSG _
                                          , vbCrLf _
                                          , "2010300")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)
            ' The flag is set to False before the rethrow, so it is already off when the caller
            ' handles the exception.
            MySetting.ShowErrorMessage = False
            ' DeleteTemp runs after ma has been disposed, because the Using block ends before the
            ' Catch body executes.
            Call DeleteTemp(dest_name)
            ' Throw without an operand rethrows ex unchanged, so the caller sees the original
            ' exception and stack trace.
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Creates and seeds M_SEQUENCE only when the probe on SEQUENCE_ID fails with an
    ''' OleDbException; otherwise it only writes the version. The seed row has SEQUENCE_ID 1 and
    ''' CUSTOMER_ID set to the highest customer id at that moment.
    ''' </summary>
    Private Sub updateFor2_1_3Sub(ByVal ma As Fensavex.DB.MDBAssist)
        Dim sql As String = ""
        Dim sql_list As New List(Of String)
        Try
            'テーブルチェック
            ma.ExecuteReader("SELECT SEQUENCE_ID FROM M_SEQUENCE")
            ma.Read()

        Catch ex As OleDbException
            'シーケンスマスタテーブル作成
            sql = " CREATE TABLE M_SEQUENCE ( " & _
                                           "  [SEQUENCE_ID] INT PRIMARY KEY " & _
                                           " ,[CUSTOMER_ID] INT " & _
                                           ");"
            sql_list.Add(sql)
            ' The CREATE is executed at once instead of being batched, because the INSERT below
            ' needs the table to exist.
            ma.ExecuteNonQuery(sql, True, False)
            '得意先IDの最大値取得
            sql = "SELECT CUSTOMER_ID FROM M_CUSTOMER ORDER BY CUSTOMER_ID DESC"
            Dim ps0 As New Dictionary(Of String, Object)
            ' This relies on ExecuteScalar returning the first column of the first row, and ORDER
            ' BY DESC puts the largest CUSTOMER_ID first. With ids 1, 5 and 12 the result is 12.
            ' ps0 is empty because the SQL has no parameters.
            Dim MAX_CUSTOMER_ID As Integer = CInt(ma.ExecuteScalar(sql, ps0, 0))
            'シーケンスマスタに登録
            sql = "INSERT INTO M_SEQUENCE ([SEQUENCE_ID], [CUSTOMER_ID]) VALUES (1, " & MAX_CUSTOMER_ID & ");"
            ' The integer is concatenated into the SQL text; with the example above the statement
            ' ends in VALUES (1, 12).
            ma.ExecuteNonQuery(sql, True, False)

        End Try

        'バージョン情報テーブル更新
        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.1.3.0';"
        sql_list.Add(sql)
        ' Like the 2.1.2 worker, this version update runs on both paths, so a file that already
        ' has M_SEQUENCE is still stamped 2.1.3.0.
        ma.ExecuteNonQuery(sql, True, False)

    End Sub

    ''' <summary>
    ''' Same open, commit and failure handling as updateFor2_1_3, reporting its own step code on
    ''' failure.
    ''' </summary>
    Private Sub updateFor2_1_4(ByVal dest_name As String)
        Call ShowCautionMessage()

        Try
            Using ma As New Fensavex.DB.MDBAssist( _
                dest_name, "", "Admin", MySetting.DataBasePassword, _
                  Fensavex.DB.MDBAssist.OpenMode.dbEncrypt + Fensavex.DB.MDBAssist.OpenMode.dbExclusive + Fensavex.DB.MDBAssist.OpenMode.dbSharedAsNeeded)
                'SQL実行
                updateFor2_1_4Sub(ma)
                ma.Commit()
            End Using
        Catch ex As Exception
            Dim msg As String = String.Format(ERROR_MSG _
                                          , vbCrLf _
                                          , "2010400")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)
            MySetting.ShowErrorMessage = False
            Call DeleteTemp(dest_name)
            Throw
        End Try

    End Sub
    ''' <summary>
    ''' Unlike the earlier workers this one has no probe, so it runs every time. It recomputes the
    ''' highest CUSTOMER_ID, writes it into M_SEQUENCE, and then stamps version 2.1.4.0. It expects
    ''' M_SEQUENCE to exist from the 2.1.3 step; if the table does not exist, the UPDATE throws and
    ''' the wrapper reports failure.
    ''' </summary>
    Private Sub updateFor2_1_4Sub(ByVal ma As Fensavex.DB.MDBAssist)
        Dim sql As String = ""

        '得意先IDの最大値取得
        sql = "SELECT CUSTOMER_ID FROM M_CUSTOMER ORDER BY CUSTOMER_ID DESC"
        Dim ps0 As New Dictionary(Of String, Object)
        ' The same descending-order query as in the 2.1.3 step yields the current highest
        ' CUSTOMER_ID, picking up customers added since M_SEQUENCE was seeded.
        Dim MAX_CUSTOMER_ID As Integer = CInt(ma.ExecuteScalar(sql, ps0, 0))
        'シーケンスマスタに登録
        sql = "UPDATE M_SEQUENCE SET [CUSTOMER_ID] = " & MAX_CUSTOMER_ID & ";"
        ' There is no WHERE clause, so every M_SEQUENCE row receives the value. After the 2.1.3
        ' step there is a single row, SEQUENCE_ID 1; if customers now go up to 20, that row's
        ' CUSTOMER_ID becomes 20.
        ma.ExecuteNonQuery(sql, True, False)

        'テーブル更新
        sql = "UPDATE M_INFO SET DATABASE_VERSION = '2.1.4.0';"
        ' The version is written only after the resync, so a failure in the resync leaves the
        ' stamp unchanged and the wrapper skips Commit.
        ma.ExecuteNonQuery(sql, True, False)

    End Sub

    ''' <summary>
    ''' Same pattern as updateFor2_1_3 and updateFor2_1_4: it delegates to updateFor2_1_5Sub,
    ''' commits on a normal return, and reports its own step code on failure.
    ''' </summary>
    Private Sub updateFor2_1_5(ByVal dest_name As String)
        Call ShowCautionMessage()

        Try
            Using ma As New Fensavex.DB.MDBAssist( _
                dest_name, "", "Admin", MySetting.DataBasePassword, _
                  Fensavex.DB.MDBAssist.OpenMode.dbEncrypt + Fensavex.DB.MDBAssist.OpenMode.dbExclusive + Fensavex.DB.MDBAssist.OpenMode.dbSharedAsNeeded)
                'SQL実行
                updateFor2_1_5Sub(ma)
                ma.Commit()
            End Using
        Catch ex As Exception
            Dim msg As String = String.Format(ERROR_MSG _
                                          , vbCrLf _
                                          , "2010500")
            MsgBox(msg, MsgBoxStyle.Information, TITLE)
            MySetting.ShowErrorMessage = False
            Call DeleteTemp(dest_name)
            Throw
        End Try

    End Sub

End Module
End Namespace
