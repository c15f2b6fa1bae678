''' <summary>
''' 画面、ダイアログの型
''' </summary>
Public Enum WindowTypes As Integer
    ''' <summary>メイン画面</summary>
    Main = 1

    ''' <summary>納品データ入力</summary>
    CustomerData

    ''' <summary>問い合わせ</summary>
    ContactUs

    ''' <summary>問い合わせデータ入力</summary>
    ContactUsData

    ''' <summary>スケジュール</summary>
    Schedule

    ''' <summary>スケジュールデータ入力</summary>
    ScheduleData

    ''' <summary>アラームリスト</summary>
    AlermList

    ''' <summary>アラームデータ入力</summary>
    AlermData

    ''' <summary>書き出しカウント</summary>
    ExportCount

    ''' <summary>落とし込みカウント</summary>
    DropItemCount

    ''' <summary>
    ''' Last takes the value 11: implicit members count up by one from Main = 1, so DropItemCount is
    ''' 10 and Last follows it. Adding a member above it raises Last by one. The explicit 1001 on
    ''' FormSales starts the next block, which runs to FormEditRegularData at 1030. The later blocks
    ''' are also fixed by hand, at 1101 and 2001. Values stay unique only while each block ends
    ''' below the next block's start.
    ''' </summary>
    Last
    ''' <summary>売上入力</summary>
    FormSales = 1001

    ''' <summary>見積りデータ</summary>
    ucMitsumoriData

    ''' <summary>受注データ</summary>
    ucOrderData

    ''' <summary>売上データ</summary>
    ucSalesData


    ''' <summary>請求データ</summary>
    ucSeikyuData

    ''' <summary>入金データ</summary>
    ucNyukinData

    ''' <summary>得意先データ</summary>
    ucCustomerData

    ''' <summary>見積りデータ詳細編集</summary>
    FormEditMitsumoriData

    ''' <summary>受注データ詳細編集</summary>
    FormEditOrderData

    ''' <summary>売上データ詳細編集</summary>
    FormEditSalesData

    ''' <summary>請求データ詳細編集</summary>
    FormEditSeikyuData

    ''' <summary>入金データ詳細編集</summary>
    FormEditNyukinData

    ''' <summary>見積り印刷</summary>
    FormPrintMitsumori

    ''' <summary>注文請書印刷</summary>
    FormPrintOrder

    ''' <summary>納品書・受領書印刷</summary>
    FormPrintSales

    ''' <summary>請求書印刷</summary>
    FormPrintSeikyu

    ''' <summary>会社マスタ</summary>
    FormMasterCompany

    ''' <summary>得意先マスタ</summary>
    FormMasterCustomerSales

    ''' <summary>入金方法マスタ</summary>
    FormMasterDepositType

    ''' <summary>見積り情報マスタ</summary>
    FormMasterMitsumori

    ''' <summary>支払先マスタ</summary>
    FormMasterPayee

    ''' <summary>商品マスタ</summary>
    FormMasterProduct

    ''' <summary>一括編集(CustomerSales)</summary>
    FormBulkEditMasterCustomerSales
    ''' <summary>一括編集(Product)</summary>
    FormBulkEditMasterProduct

    ''' <summary>得意先マスタ詳細編集</summary>
    FormEditMasterCustomerSales

    ''' <summary>入金方法マスタ詳細編集</summary>
    FormEditMasterDepositType

    ''' <summary>支払先マスタ詳細編集</summary>
    FormEditMasterPayee

    ''' <summary>商品マスタ詳細編集</summary>
    FormEditMasterProduct

    ''' <summary>セット品マスタ_詳細編集</summary>
    FormEditMasterSetProduct

    ''' <summary>定期注文データ詳細編集</summary>
    FormEditRegularData

    ''' <summary>見積り保存</summary>
    MitsumoriSave = 1101

    ''' <summary>見積り送信</summary>
    MitsumoriPass

    ''' <summary>注文請書保存</summary>
    OrderSave

    ''' <summary>注文請書送信</summary>
    OrderPass

    ''' <summary>注文請書一括送信</summary>
    OrderTogether

    ''' <summary>納品書・受領書保存</summary>
    SalesSave

    ''' <summary>請求書保存</summary>
    SeikyuSave

    ''' <summary>入金書保存</summary>
    NyukinSave

    ''' <summary>定期発注書保存</summary>
    RegularSave

    ''' <summary>案件画面</summary>
    FormProject = 2001

    ''' <summary>案件編集画面</summary>
    FormEditProject

    ''' <summary>案件、発注共通画面</summary>
    FormProspectiveAndOrder

    ''' <summary>案件、発注共通_全件タブ</summary>
    FormProspectiveAndOrderAllTab

    ''' <summary>案件、発注共通_担当者別タブ</summary>
    FormProspectiveAndOrderTantouTab

    ''' <summary>案件、発注共通_得意先別タブ</summary>
    FormProspectiveAndOrderCustomerTab

    ''' <summary>得意先画面</summary>
    FormCustomer

    ''' <summary>見積書一覧ダイアログ</summary>
    DialogEstimateList

    ''' <summary>役所見積り確認ダイアログ</summary>
    DialogOfficialView


End Enum
