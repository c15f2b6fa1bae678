' Holds project detail records and comments read from database rows, and builds DataGridView rows
' from them. ProjectDetail's constructor reads each column by name with a default, then derives a
' status label and a DisplayDetail of at most 256 characters. CreateDetailRow turns the object
' into a detached grid row, and CreateDetailHeaderRow builds the heading row that goes with it.
' ProjectComment carries a list of CommentStatus entries, and each entry can fill in its Tantou
' code and name from M_TANTOU through Complement.
Imports Dsr
Imports Dsr.DB

Public Class ProjectDetail
  Public Property ProjectId As Integer = -1
  Public Property DetailId As Integer = -1
  Public Property NegotiateTypeId As Integer = -1
  Public Property NegotiateTypeName As String = ""
  Public Property WriteDate As Date
  Public Property WriterId As Integer = -1
  Public Property WriterName As String
  Public Property Title As String = ""
  Public Property Detail As String = ""

  ''' <summary>
  ''' 一覧表示用に256文字で切り詰めた詳細内容
  ''' </summary>
  Public Property DisplayDetail As String
    Get
      Return _displayDetail
    End Get
    Private Set(value As String)
      _displayDetail = value
    End Set
  End Property

  Public Property NextWork As String = ""
  Public Property LimitDate As Date? = Nothing
  Public Property DetailStatus As Integer = 0
  Public Property DetailStatusName As String = ""
  Public Property FinishDate As Date? = Nothing
  Public Property Attachment As String = ""

  ''' <summary>
  ''' Backing store for DisplayDetail. Because the setter is private, it is written only by the
  ''' MDBAssist constructor, so objects built with the parameterless constructor keep the empty
  ''' string.
  ''' </summary>
  Private _displayDetail As String = ""

  Public Sub New()

  End Sub

  Public Sub New(ByVal ma As MDBAssist)
    ProjectId = ma("PROJECT_ID", -1)
    DetailId = ma("DETAIL_ID", -1)
    NegotiateTypeId = ma("NEGOTIATE_TYPE_ID", -1)
    NegotiateTypeName = ma("NEGOTIATE_TYPE_NAME", "")
    ' WRITE_DATE falls back to Now, while LIMIT_DATE and FINISH_DATE fall back to Nothing, so
    ' those nullable dates stay empty when the default is used.
    WriteDate = ma("WRITE_DATE", Now)
    WriterId = ma("WRITER_ID", -1)
    Title = ma("TITLE", "")
    Detail = ma("DETAIL", "")
    NextWork = ma("NEXT_WORK", "")
    LimitDate = ma("LIMIT_DATE", Nothing)
    DetailStatus = ma("DETAIL_STATUS", 0)
    ' DetailStatus 1 gives 完了; any other value, including the default 0, gives 未完.
    DetailStatusName = If(DetailStatus = 1, "完了", "未完")
    FinishDate = ma("FINISH_DATE", Nothing)
    Attachment = ma("ATTACHMENT", "")

    ' For example, a 300-character Detail keeps characters 0 to 255, while a Detail of exactly 256
    ' characters is kept whole.
    If 256 < Detail.Length Then
      DisplayDetail = Detail.Substring(0, 256)
    Else
      DisplayDetail = Detail
    End If
  End Sub

  ''' <summary>
  ''' Builds the heading row for a project's detail list. The grid first adds a row, which gives one
  ''' cell per column; that row is then removed and returned detached for the caller to insert. The
  ''' grid needs at least 16 columns. Cell 2 is set to True to mark the row as a header, whereas
  ''' CreateDetailRow sets it to False.
  ''' </summary>
  Public Shared Function CreateDetailHeaderRow(ByVal dgv As DataGridView,
                                               ByVal project_id As Integer) As DataGridViewRow
    Dim nrw As Integer = dgv.Rows.Add()
    Dim dr As DataGridViewRow = dgv.Rows(nrw)
    dgv.Rows.RemoveAt(nrw)
    dr.Cells(0).Value = project_id              ''案件ID
    dr.Cells(1).Value = False                   ''商談ID
    dr.Cells(2).Value = True                    ''商談一覧ヘッダF
    dr.Cells(3).Value = ""                      ''展開
    ' Cell 3 stays white even when selected, unlike the Gainsboro used for the rest of the row.
    dr.Cells(3).Style.BackColor = Color.White
    dr.Cells(3).Style.SelectionBackColor = Color.White
    dr.Cells(4).Value = "商談分類"              ''商談分類名
    dr.Cells(5).Value = "状態"                  ''完了状態
    dr.Cells(6).Value = "記録日"                ''記録日　
    dr.Cells(7).Value = "記録者"                ''記録者
    dr.Cells(8).Value = "概要"                  ''概要
    dr.Cells(9).Value = ""                      ''I/O
    dr.Cells(10).Value = "内容"                 ''内容
    dr.Cells(11).Value = ""
    dr.Cells(12).Value = ""
    dr.Cells(13).Value = "次回対応"             ''次回対応
    dr.Cells(14).Value = ""                     ''I/O
    dr.Cells(15).Value = "対応期限"             ''対応期限
    ' Every header cell is centred, and the row-level colours below keep the text black on
    ' Gainsboro whether the row is selected or not.
    For Each cell As DataGridViewCell In dr.Cells
      cell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
    Next

    dr.DefaultCellStyle.ForeColor = Color.Black
    dr.DefaultCellStyle.BackColor = Color.Gainsboro
    dr.DefaultCellStyle.SelectionForeColor = Color.Black
    dr.DefaultCellStyle.SelectionBackColor = Color.Gainsboro

    Return dr
  End Function

  ''' <summary>
  ''' Uses the same detached-row technique as CreateDetailHeaderRow, filled from this object's
  ''' fields. Tag carries DetailId, which identifies the record from the row.
  ''' </summary>
  Public Function CreateDetailRow(ByVal dgv As DataGridView) As DataGridViewRow
    Dim nrw As Integer = dgv.Rows.Add()
    Dim dr As DataGridViewRow = dgv.Rows(nrw)
    dgv.Rows.RemoveAt(nrw)
    dr.Cells(0).Value = Me.ProjectId            ''案件ID
    dr.Cells(1).Value = False                   ''商談ID
    dr.Cells(2).Value = False                   ''商談一覧ヘッダF
    dr.Cells(3).Value = ""                      ''展開
    dr.Cells(3).Style.BackColor = Color.White
    dr.Cells(3).Style.SelectionBackColor = Color.White
    dr.Cells(4).Value = Me.NegotiateTypeName    ''商談分類名

    dr.Cells(4).Style.Alignment = DataGridViewContentAlignment.MiddleCenter

    dr.Cells(5).Value = Me.DetailStatusName     ''完了状態
    dr.Cells(5).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
    dr.Cells(6).Value = Me.WriteDate.ToString("yyyy/MM/dd HH:mm")      ''記録日
    dr.Cells(6).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
    dr.Cells(7).Value = Me.WriterName           ''記録者
    dr.Cells(7).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
    dr.Cells(8).Value = Me.Title                ''概要
    dr.Cells(8).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
    dr.Cells(9).Value = ""                      ''商談I/O
    dr.Cells(10).Value = Me.DisplayDetail       ''内容
    dr.Cells(10).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
    dr.Cells(11).Value = ""                     ''内容I/O
    dr.Cells(12).Value = ""
    dr.Cells(13).Value = Me.NextWork            ''次回対応
    dr.Cells(13).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
    dr.Cells(14).Value = ""                     ''次回対応I/O
    dr.Cells(15).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
    ' When there is no limit date, cell 15 gets no value.
    If Me.LimitDate.HasValue Then
      dr.Cells(15).Value = Me.LimitDate.Value.ToString("yyyy/MM/dd")    ''対応期限
    End If

    dr.DefaultCellStyle.BackColor = Color.White

    ''詳細の改行を別行とみなして、3行目で省略する
    Dim detailText As String = Me.Detail.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
    Dim strs As String() = detailText.Split(vbLf)
    ' Three or more lines are cut to the first three, with ... appended to the third. For example,
    ' four lines a, b, c, d become a, b, c..., and text with exactly three lines also gains ... on
    ' its third line.
    If 3 <= strs.Length Then
      ''３行以上なら省略
      ReDim Preserve strs(2)
      strs(2) = strs(2) & "..."
    End If
    ' Overwrites the DisplayDetail value set on cell 10 above. This text is built from the full
    ' Detail, while the tooltip shows DisplayDetail, which is at most 256 characters.
    dr.Cells(10).Value = String.Join(vbCrLf, strs)
    dr.Cells(10).ToolTipText = Me.DisplayDetail

    dr.Tag = Me.DetailId
    dr.Height = 45

    ' Open details (status 0) get ComConst.FormColor.ProjectColor in place of the white set above,
    ' and every other status stays white.
    If Me.DetailStatus = 0 Then
      dr.DefaultCellStyle.BackColor = ComConst.FormColor.ProjectColor
    End If

    Return dr
  End Function

End Class

Public Class ProjectComment

  Public Sub New()

  End Sub

  ''' <summary>
  ''' Reads the columns by name with defaults. WriterName is reset to empty, and Statuses stays the
  ''' empty list created by its initializer.
  ''' </summary>
  Public Sub New(ByVal ma As MDBAssist)
    ProjectId = ma("PROJECT_ID", -1)
    CommentId = ma("COMMENT_ID", -1)
    CommentDate = ma("COMMENT_DATE", -1)
    Title = ma("TITLE", "")
    Detail = ma("DETAIL", "")
    WriterId = ma("WRITER_ID", -1)
    WriterName = ""
  End Sub

  Public Property ProjectId As Integer = -1
  Public Property CommentId As Integer = -1

  Public Property Title As String = ""
  Public Property Detail As String = ""
  Public Property CommentDate As Date
  Public Property WriterId As Integer = -1
  Public Property WriterName As String = ""
  Public Property Statuses As List(Of CommentStatus) = New List(Of CommentStatus)()
  Public Property Attachment As String = ""

  ''' <summary>
  ''' Selects every status row of this comment by matching both ids, which are written into the text
  ''' as numbers. For example, project 5 and comment 2 give PROJECT_ID = 5 AND COMMENT_ID = 2.
  ''' </summary>
  Public Function GetProjectCommentStatusSql() As String

    Dim sql As String = "
 SELECT
   *
 FROM
   T_PROJECT_COMMENT_STATUS
 WHERE
   PROJECT_ID = " & ProjectId & "
   AND COMMENT_ID = " & CommentId & "
 "
    Return sql
  End Function

  ''' <summary>
  ''' Copies only ProjectId, Title, Detail and Attachment. In the copy, CommentId and WriterId stay
  ''' -1, WriterName and Statuses stay empty, and CommentDate keeps its default Date value.
  ''' </summary>
  Public Function MakeCopy() As ProjectComment
    Dim copy_cmt As New ProjectComment
    copy_cmt.ProjectId = Me.ProjectId
    copy_cmt.Title = Me.Title
    copy_cmt.Detail = Me.Detail
    copy_cmt.Attachment = Me.Attachment

    Return copy_cmt
  End Function

  ''' <summary>
  ''' Status row for one TantouId on a comment, keyed by ProjectId, CommentId and TantouId.
  ''' TantouCode and TantouName come only from Complement, not from the row.
  ''' </summary>
  Public Class CommentStatus

    Public Sub New()

    End Sub

    Public Sub New(ByVal ma As MDBAssist)
      ProjectId = ma("PROJECT_ID", -1)
      CommentId = ma("COMMENT_ID", -1)
      TantouId = ma("TANTOU_ID", -1)
      Status = ma("STATUS", 0)         '''進捗
      FinishDate = ma("FINISH_DATE", Nothing)         '''完了日付
    End Sub

    ''' <summary>
    ''' Opens its own MDBAssist in ReadWrite mode for the lookup and disposes it through Using; the
    ''' overload below reuses a connection that is already open.
    ''' </summary>
    Public Sub Complement()
      Using cn As New MDBAssist(MDBAssist.OpenMode.ReadWrite)
        Complement(cn)
      End Using
    End Sub

    ''' <summary>
    ''' If several rows match, the last one read sets the values. If none match, TantouCode and
    ''' TantouName keep what they held, which is empty by default.
    ''' </summary>
    Public Sub Complement(ByVal ma As MDBAssist)
      Dim sql As String = "SELECT * FROM M_TANTOU WHERE TANTOU_ID = " & TantouId
      ma.ExecuteReader(sql)
      While ma.Read
        TantouCode = ma("TANTOU_CODE", "")
        TantouName = ma("TANTOU_NAME", "")
      End While
    End Sub

    Public Property ProjectId As Integer = -1

    Public Property CommentId As Integer = -1

    Public Property TantouId As Integer = -1

    Public Property TantouCode As String = ""

    Public Property TantouName As String = ""

    Public Property Status As Integer = 0

    Public Property FinishDate As Date? = Nothing
  End Class

End Class
