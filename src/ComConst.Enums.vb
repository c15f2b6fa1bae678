' Declares shared enumerations for schedule kinds, edit modes, customer and price types, repeat
' modes, customer tab positions, folder images and master kinds. Values are written out
' explicitly, so the stored or indexed numbers stay the same if members are reordered.
Imports System.Windows.Forms

Public Enum ScheduleType
  None = 0
  Schedule = 1
  Contact = 2
  [Event] = 3
  Project = 4
End Enum

Public Enum EditMode
  Insert = 0
  Update = 1
  Delete = 2
End Enum

Public Enum CustomerTypes
  Personal = 0
  Company = 1
End Enum

Public Enum PriceTypes
  None = -1
  [In] = 0
  Out = 1
  NonTax = 2
End Enum

''' <summary>
''' RepeatMode values are multiples of 100 from 0 to 900 and are not consecutive, so they cannot be
''' used directly as array indexes.
''' </summary>
Public Enum RepeatMode
  None = 0
  EveryDay = 100
  EveryWeek = 200
  ConstantWeek = 300
  EveryMonth = 400
  ConstantMonth = 500
  SelectMonth = 600
  EveryYear = 700
  ConstantYear = 800
  Irregular = 900
End Enum

Public Enum CustomerTabIndex
  Basic = 0
  Other = 1
  Official = 2
  [Contact] = 3
  [Sales] = 4
  [Schedule] = 5
  [Event] = 6
  [Summary] = 7
End Enum

Public Enum FolderImage
  All = 0
  Tray = 1
  PublicClose = 2
  PublicOpen = 3
  Personal = 4
End Enum

Public Enum MasterType
  Group = 0
  Job = 1
  Tantou = 2
  ContactFolder = 3
  OfficialType = 4
  ProductGroup = 5
  NounyuLimit = 6
  NounyuBasyo = 7
  YuukouLimit = 8
  ShiharaiJyouken = 9
  JyuchuKakudo = 10
  DepositType = 11
  BusinessType = 12
  NegotiateType = 13
End Enum
