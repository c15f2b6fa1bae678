' Numbers the columns of a customer CSV record from 0, in order: basic customer data, phones,
' mail, addresses, workplace fields, special days and texts, memos, then three Official blocks of
' nine fields each. Only CustomerType has an explicit value, and each later member is one more
' than the one before it, so the member order is the column order.
Option Explicit On

Public Enum CSVFieldName
  CustomerType = 0             ''顧客区分
  CustomerCode                 ''顧客コード
  CustomerName                 ''顧客名
  CustomerKana                 ''顧客かな
  CustomerRyaku                ''顧客略名
  Gender                       ''性別
  BirthDay                     ''生年月日
  Tel1                         ''電話１
  Tel1Memo                     ''電話１メモ
  Tel2                         ''電話２
  Tel2Memo                     ''電話２メモ
  Tel3                         ''電話３
  Tel3Memo                     ''電話３メモ
  Fax                          ''FAX
  Mail                         ''メール
  MobileMail
  Zipcode
  Pref
  Address1
  Address2
  URL
  WorkplaceName
  WorkplaceKana
  WorkplaceUnit
  WorkplacePost
  WorkplaceTel
  WorkplaceZipcode
  WorkplacePref
  WorkplaceAddress1
  WorkplaceAddress2
  SpecialDay1
  SpecialDay2
  SpecialDay3
  SpecialText1
  SpecialText2
  SpecialText3
  SpecialText4
  SpecialText5
  Memo1
  Memo2
  Memo3
  Official1Type
  Official1Name
  Official1Kana
  Official1Tel
  Official1Mail
  Official1Company
  Official1Unit
  Official1Post
  Official1Memo
  Official2Type
  Official2Name
  Official2Kana
  Official2Tel
  Official2Mail
  Official2Company
  Official2Unit
  Official2Post
  Official2Memo
  Official3Type
  Official3Name
  Official3Kana
  Official3Tel
  Official3Mail
  Official3Company
  Official3Unit
  Official3Post
  Official3Memo
  ''' <summary>
  ''' LAST is one past the final field, so its value, 68, equals the number of fields and can size
  ''' an array or bound a loop.
  ''' </summary>
  LAST
End Enum
