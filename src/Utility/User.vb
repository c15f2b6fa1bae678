Imports System.IO

Namespace Utility
  ''' <summary>
  ''' ログインユーザー。担当者ごとのログインはなく、常に管理者（TANTOU_ID -999）
  ''' </summary>
  Public Class User

    ''' <summary>
    ''' The fixed ID that Current always passes to the constructor.
    ''' </summary>
    Private Const ADMIN_ID As Integer = -999

    Public ReadOnly Property Id As Integer
    ''' <summary>
    ''' Keeps this default name when M_TANTOU has no row for the ID.
    ''' </summary>
    Public ReadOnly Property Name As String = "管理者"
    Public ReadOnly Property IsAdmin As Boolean

    Private Sub New(ByVal tantou_id As Integer)
      Me.Id = tantou_id
      Dim prm As New Dictionary(Of String, Object)
      prm("@wh_ID") = tantou_id
      Using ma As New MDBAssist(MDBAssist.OpenMode.ReadOnly)
        ma.ExecuteReader("SELECT TANTOU_NAME, PERMISSION FROM M_TANTOU WHERE TANTOU_ID = @wh_ID", prm)
        If ma.Read() Then
          Me.Name = CStr(ma("TANTOU_NAME", Me.Name))
          ' Bit 1 of PERMISSION is the admin flag: PERMISSION 3 gives admin, but 2 does not.
          Me.IsAdmin = (CInt(ma("PERMISSION", 0)) And 1) <> 0
        End If
      End Using
      ' 管理者の権限は外せない
      Me.IsAdmin = Me.IsAdmin OrElse tantou_id = ADMIN_ID
    End Sub

    ''' <summary>
    ''' 現在のユーザー（M_TANTOU から読む）
    ''' </summary>
    Public Shared ReadOnly Property Current As User
      Get
        ' Each access builds a new instance and opens a database connection, so keep the result
        ' instead of reading Current several times.
        Return New User(ADMIN_ID)
      End Get
    End Property

    ''' <summary>
    ''' 他のパソコンが同じデータベースを開いている（Jet のロックファイル .ldb に載っている）とき警告する
    ''' </summary>
    Public Shared Sub CheckExistLoginUser(ByVal owner As Form)
      ' The lock file sits beside the database, with the same name and an .ldb extension.
      Dim ldb As String = Path.ChangeExtension(Ini.Basic.DataBasePath, ".ldb")
      If Not File.Exists(ldb) Then Return
      Dim buf() As Byte
      ' Sharing ReadWrite and Delete lets the read succeed while the database engine keeps the
      ' lock file open.
      Using fs As New FileStream(ldb, FileMode.Open, FileAccess.Read, FileShare.ReadWrite Or FileShare.Delete)
        buf = New Byte(CInt(fs.Length) - 1) {}
        fs.Read(buf, 0, buf.Length)
      End Using
      ' 1件 64バイト：コンピューター名 32バイト、ユーザー名 32バイト
      Dim others As New List(Of String)
      ' Steps through 64-byte records. A partial record at the end is skipped: for 130 bytes only
      ' offsets 0 and 64 are read.
      For i As Integer = 0 To buf.Length - 64 Step 64
        Dim pc As String = System.Text.Encoding.ASCII.GetString(buf, i, 32).TrimEnd(ChrW(0), " "c)
        ' Empty names and this computer's own name are excluded, compared without regard to case.
        If pc <> "" AndAlso Not pc.Equals(Environment.MachineName, StringComparison.OrdinalIgnoreCase) Then others.Add(pc)
      Next
      If others.Count = 0 Then Return
      Dim msg As String = "他のパソコンで同じユーザーがログインしています。{0}{0}{1}{0}{0}同時に編集すると、データが正しく保存されない場合があります。"
      ' Distinct lists a computer with several entries only once.
      MsgBox(String.Format(msg, vbLf, String.Join(vbLf, others.Distinct())), MsgBoxStyle.Exclamation, owner.Text)
    End Sub

  End Class
End Namespace
