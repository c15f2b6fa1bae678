' Declares the icon-size flag and the sequential SHFILEINFO layout passed to the Windows shell's
' SHGetFileInfo. The two strings are marshalled inline as fixed buffers of 260 and 80 characters.
Option Explicit On

Imports System
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Enum ShgfiIcon
  ''' <summary>スモールアイコン(16 x16 ピクセル)を取得します。</summary>
  SmallIcon = &H1
  ''' <summary>ラージアイコン(32 x32 ピクセル)を取得します。</summary>
  LargeIcon = &H0
End Enum

''' <summary>
''' SHGetFileInfo用SHFILEINFO構造
''' </summary>
<StructLayout(LayoutKind.Sequential)>
Public Structure SHFILEINFO
  Public hIcon As IntPtr
  Public iIcon As Integer
  Public dwAttributes As Integer
  <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=260)>
  Public szDisplayName As String
  <MarshalAs(UnmanagedType.ByValTStr, SizeConst:=80)>
  Public szTypeName As String
End Structure
