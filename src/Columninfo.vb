''' <summary>
''' Defines the columns of the customer list grid and stores the user's layout of that grid.
''' GetCustomerColumnsItemKey builds a catalog of every available column, keyed by header text.
''' GetCustomerListColumns reads the saved "Property,width" lines from LIST_ITEM in M_SYSTEM, and
''' GetColumnsSetting joins those lines with the catalog to rebuild a DataGridView. SaveColumnsWidth
''' writes the grid's current columns back in the same format, so column order and widths survive a
''' round trip. Sort state takes a separate path: SaveSortColumnInformation stores LAST_SORT,
''' GetLastSortColumnInformation reads it, and RestoreSortColumn applies it, which only finds a
''' column after GetColumnsSetting has built the grid.
''' </summary>
Public Class ColumnInfo
    Public Property PropertyName As String = ""
    Public Property DisplayName As String = ""
    Public Property Alignment As DataGridViewContentAlignment = DataGridViewContentAlignment.MiddleLeft
    Public Property Width As Integer = 100

    Public Sub New(ByVal prop_name As String, ByVal disp_name As String, ByVal width As Integer, ByVal align As DataGridViewContentAlignment)
        Me.PropertyName = prop_name
        Me.DisplayName = disp_name
        Me.Width = width
        Me.Alignment = align
    End Sub

    ''' <summary>
    ''' Controls that render items through ToString, such as a list or combo box of ColumnInfo
    ''' objects, show the header text rather than the type name.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.DisplayName
    End Function

    ''' <summary>
    ''' Forwards to Object's implementation, so two ColumnInfo instances are equal only when they
    ''' are the same reference.
    ''' </summary>
    Private Overloads Function Equals(ByVal obj As Object) As Boolean
        Return MyBase.Equals(obj)
    End Function

    Private Overloads Function GetHashCode() As Integer
        Return MyBase.GetHashCode()
    End Function

    ''' <summary>
    ''' Returns a fresh dictionary on each call, keyed by the header text. A key's PropertyName is
    ''' the binding name that GetColumnsSetting matches against the saved layout. Widths here are
    ''' only defaults, used when the saved width is not a positive number.
    ''' </summary>
    Public Shared Function GetCustomerColumnsItemKey() As Dictionary(Of String, ColumnInfo)
        ' Must run before the SpecialItem members below are read, because their current values
        ' become both dictionary keys and header texts.
        Call SpecialItem.Reload()
        Dim ret As New Dictionary(Of String, ColumnInfo)
        ret.Item("顧客種別") = New ColumnInfo("CustomerType", "顧客種別", 80, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("顧客番号") = New ColumnInfo("CustomerCode", "顧客番号", 80, DataGridViewContentAlignment.MiddleRight)
        ret.Item("顧客名") = New ColumnInfo("CustomerName", "顧客名", 150, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("顧客名カナ") = New ColumnInfo("CustomerKana", "顧客名カナ", 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("顧客敬称") = New ColumnInfo("CustomerRyaku", "顧客敬称", 80, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("性別") = New ColumnInfo("GenderName", "性別", 80, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("誕生日") = New ColumnInfo("BirthDate", "誕生日", 100, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("電話番号全て") = New ColumnInfo("TelAll", "電話番号全て", 100, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("電話番号１") = New ColumnInfo("Tel1", "電話番号１", 100, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("電話番号２") = New ColumnInfo("Tel2", "電話番号２", 100, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("電話番号３") = New ColumnInfo("Tel3", "電話番号３", 100, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("FAX番号") = New ColumnInfo("Fax", "FAX番号", 100, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("メールアドレス") = New ColumnInfo("Mail", "メールアドレス", 150, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("携帯メールアドレス") = New ColumnInfo("MobileMail", "携帯メールアドレス", 150, DataGridViewContentAlignment.MiddleLeft)
        ' Keys taken from SpecialItem come from data, not literals. Assigning through Item
        ' overwrites any earlier entry with an equal key, so if such a value matched another
        ' header, only the later column would remain.
        ret.Item(SpecialItem.Master1) = New ColumnInfo("GroupName", SpecialItem.Master1, 80, DataGridViewContentAlignment.MiddleCenter)
        ret.Item(SpecialItem.Master2) = New ColumnInfo("JobName", SpecialItem.Master2, 80, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("郵便番号") = New ColumnInfo("ZipCode", "郵便番号", 80, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("都道府県") = New ColumnInfo("Pref", "都道府県", 80, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("住所１") = New ColumnInfo("Address1", "住所１", 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("住所２") = New ColumnInfo("Address2", "住所２", 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("URL") = New ColumnInfo("Url", "URL", 150, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("登録日") = New ColumnInfo("RegistDate", "登録日", 100, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("勤務先名") = New ColumnInfo("WorkPlaceName", "勤務先名", 150, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("勤務先名カナ") = New ColumnInfo("WorkPlaceKana", "勤務先名カナ", 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("部署") = New ColumnInfo("WorkPlaceUnit", "部署", 80, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("役職") = New ColumnInfo("WorkPlacePost", "役職", 80, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("勤務先電話番号") = New ColumnInfo("WorkPlaceTel", "勤務先電話番号", 100, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("勤務先郵便番号") = New ColumnInfo("WorkPlaceZipCode", "勤務先郵便番号", 80, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("勤務先都道府県") = New ColumnInfo("WorkPlacePref", "勤務先都道府県", 80, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("勤務先住所１") = New ColumnInfo("WorkPlaceAddress1", "勤務先住所１", 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("勤務先住所２") = New ColumnInfo("WorkPlaceAddress2", "勤務先住所２", 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item(SpecialItem.Day1) = New ColumnInfo("SpecialDay1", SpecialItem.Day1, 80, DataGridViewContentAlignment.MiddleCenter)
        ret.Item(SpecialItem.Day2) = New ColumnInfo("SpecialDay2", SpecialItem.Day2, 80, DataGridViewContentAlignment.MiddleCenter)
        ret.Item(SpecialItem.Day3) = New ColumnInfo("SpecialDay3", SpecialItem.Day3, 80, DataGridViewContentAlignment.MiddleCenter)
        ret.Item(SpecialItem.Text1) = New ColumnInfo("SpecialText1", SpecialItem.Text1, 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item(SpecialItem.Text2) = New ColumnInfo("SpecialText2", SpecialItem.Text2, 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item(SpecialItem.Text3) = New ColumnInfo("SpecialText3", SpecialItem.Text3, 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item(SpecialItem.Text4) = New ColumnInfo("SpecialText4", SpecialItem.Text4, 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item(SpecialItem.Text5) = New ColumnInfo("SpecialText5", SpecialItem.Text5, 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item(SpecialItem.Memo1) = New ColumnInfo("Memo1", SpecialItem.Memo1, 150, DataGridViewContentAlignment.MiddleLeft)
        ret.Item(SpecialItem.Memo2) = New ColumnInfo("Memo2", SpecialItem.Memo2, 150, DataGridViewContentAlignment.MiddleLeft)
        ret.Item(SpecialItem.Memo3) = New ColumnInfo("Memo3", SpecialItem.Memo3, 150, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者１名前") = New ColumnInfo("Official1Name", "関係者１名前", 150, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者１フリガナ") = New ColumnInfo("Official1Kana", "関係者１フリガナ", 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者１会社名") = New ColumnInfo("Official1Company", "関係者１会社名", 80, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者１部署") = New ColumnInfo("Official1Unit", "関係者１部署", 80, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者１役職") = New ColumnInfo("Official1Post", "関係者１役職", 80, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者１電話番号") = New ColumnInfo("Official1Tel", "関係者１電話番号", 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者１メールアドレス") = New ColumnInfo("Official1Mail", "関係者１メールアドレス", 150, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者２名前") = New ColumnInfo("Official2Name", "関係者２名前", 150, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者２フリガナ") = New ColumnInfo("Official2Kana", "関係者２フリガナ", 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者２会社名") = New ColumnInfo("Official2Company", "関係者２会社名", 80, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者２部署") = New ColumnInfo("Official2Unit", "関係者２部署", 80, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者２役職") = New ColumnInfo("Official2Post", "関係者２役職", 80, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者２電話番号") = New ColumnInfo("Official2Tel", "関係者２電話番号", 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者２メールアドレス") = New ColumnInfo("Official2Mail", "関係者２メールアドレス", 150, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者３名前") = New ColumnInfo("Official3Name", "関係者３名前", 150, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者３フリガナ") = New ColumnInfo("Official3Kana", "関係者３フリガナ", 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者３会社名") = New ColumnInfo("Official3Company", "関係者３会社名", 80, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者３部署") = New ColumnInfo("Official3Unit", "関係者３部署", 80, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者３役職") = New ColumnInfo("Official3Post", "関係者３役職", 80, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者３電話番号") = New ColumnInfo("Official3Tel", "関係者３電話番号", 100, DataGridViewContentAlignment.MiddleLeft)
        ret.Item("関係者３メールアドレス") = New ColumnInfo("Official3Mail", "関係者３メールアドレス", 150, DataGridViewContentAlignment.MiddleLeft)

        ret.Item("顧客担当者") = New ColumnInfo("TantouNames", "顧客担当者", 100, DataGridViewContentAlignment.MiddleCenter)
        ret.Item("最終記録日") = New ColumnInfo("LastActionDate", "最終記録日", 100, DataGridViewContentAlignment.MiddleCenter)

        Return ret
    End Function

    ''' <summary>
    ''' Each returned element has the form "PropertyName,width", and the element order is the
    ''' left-to-right column order.
    ''' </summary>
    Public Shared Function GetCustomerListColumns() As String()
        Dim temp As String = ""
        Using db As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnlySharing)
            ' The stored value is cast with CStr, so a missing value arrives as Nothing and is
            ' handled on the next line.
            temp = CStr(db.ExecuteScalar("LIST_ITEM", "M_SYSTEM", "", "", Nothing))
        End Using

        ' Trimming means a value of only whitespace counts as empty and falls through to the
        ' default layout.
        temp = If(temp Is Nothing, "", temp.Trim())

        ' The built-in default uses -1 for every width, so GetColumnsSetting falls back to each
        ' column's catalog width. For example, "CustomerName,-1" gives a width of 150.
        If temp = "" Then
            temp = "CustomerCode,-1{0}CustomerName,-1{0}CustomerKana,-1{0}WorkPlaceName,-1{0}TelAll,-1{0}Mail,-1{0}GenderName,-1{0}BirthDate,-1{0}GroupName,-1"
            temp = String.Format(temp, vbLf)
        End If

        ' Splits only on LF, matching the separator that SaveColumnsWidth joins with.
        Return temp.Split(CChar(vbLf))
    End Function
    ''' <summary>
    ''' Rebuilds every column of the grid from scratch. Saved entries whose property is not in the
    ''' catalog, or that do not have exactly two comma-separated parts, are silently dropped.
    ''' </summary>
    Public Shared Sub GetColumnsSetting(ByVal dgv As DataGridView)
        Dim prop_dic As Dictionary(Of String, ColumnInfo) = GetCustomerColumnsItemKey()
        Dim cols As String() = GetCustomerListColumns()

        ' Clearing first keeps the hidden id column at index 0 and prevents duplicate columns on
        ' repeated calls.
        dgv.Columns.Clear()

        ' The id column is bound but hidden and is added before the loop. When it is saved as
        ' "CustomerId,width", no catalog entry has that PropertyName, so it is skipped on reload
        ' instead of being added twice.
        Dim col_CustomerId As New DataGridViewTextBoxColumn()
        dgv.Columns.Add(col_CustomerId)
        col_CustomerId.DataPropertyName = "CustomerId"
        col_CustomerId.Visible = False

        Dim tmp As String()
        For Each temp As String In cols
            tmp = temp.Split(","c)
            If tmp.Length = 2 Then
                ' Walks the catalog to find the entry whose PropertyName matches the saved name.
                ' The header comes from the matching key, not from the saved text, so SpecialItem
                ' renames take effect.
                For Each disp As String In prop_dic.Keys
                    If tmp(0) = prop_dic(disp).PropertyName Then
                        Dim col As New DataGridViewTextBoxColumn()
                        col.HeaderText = disp
                        col.DataPropertyName = prop_dic(disp).PropertyName
                        ' The count includes the hidden id column, so the first visible column is
                        ' named "column1".
                        col.Name = "column" & dgv.Columns.Count.ToString()
                        ' A saved width is used only when it is numeric and above zero. For
                        ' example, "Mail,220" gives 220, while "Mail,-1" or "Mail,abc" gives the
                        ' catalog width of 150.
                        If IsNumeric(tmp(1)) AndAlso 0 < CInt(tmp(1)) Then
                            col.Width = CInt(tmp(1))
                        Else
                            col.Width = prop_dic(disp).Width
                        End If
                        col.DefaultCellStyle.Alignment = prop_dic(disp).Alignment
                        ' This is a substring test, so TelAll, WorkPlaceTel and Official1Tel all
                        ' wrap. The Mail test likewise covers MobileMail and Official1Mail.
                        If col.DataPropertyName.Contains("Tel") Then
                            col.DefaultCellStyle.WrapMode = DataGridViewTriState.True
                        ElseIf col.DataPropertyName.Contains("Mail") OrElse col.DataPropertyName.Contains("Url") Then
                            col.DefaultCellStyle.ForeColor = System.Drawing.Color.SteelBlue
                        End If
                        dgv.Columns.Add(col)
                        ' Stops after the first match, so each saved line adds at most one column.
                        Exit For
                    End If
                Next
            End If
        Next

        GC.Collect()
    End Sub
    ''' <summary>
    ''' Saves every column in its current display-collection order, including the hidden id column,
    ''' as LF-separated "Property,width" lines in LIST_ITEM. GetCustomerListColumns reads this
    ''' format back.
    ''' </summary>
    Public Shared Sub SaveColumnsWidth(ByVal dgv As DataGridView)
        ' Exits without writing anything when the permission check fails, so the layout stays as
        ' last saved.
        If Not DataBase.CheckWritePermission(False) Then Exit Sub
        Dim line As String = ""
        Dim lines As New List(Of String)
        For Each col As DataGridViewColumn In dgv.Columns
            line = col.DataPropertyName & "," & col.Width.ToString()
            lines.Add(line)
        Next

        Dim dic As New Dictionary(Of String, Object)
        dic("LIST_ITEM") = String.Join(vbLf, lines.ToArray())

        Using db As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadWrite)
            ' Writes the values from dic into the M_SYSTEM row. The empty string is passed where a
            ' condition might go, and Commit must follow for the change to persist.
            db.UpdateData("M_SYSTEM", dic, "", True, False)
            db.Commit()
        End Using
    End Sub
    ''' <summary>
    ''' Stores LAST_SORT as "Property,ASC" or "Property,DESC". Any order other than Ascending is
    ''' written as DESC. Nothing is saved when the grid has no sorted column.
    ''' </summary>
    Public Shared Sub SaveSortColumnInformation(ByVal dgv As DataGridView)
        If Not DataBase.CheckWritePermission(False) Then Exit Sub
        If dgv.SortedColumn Is Nothing Then Exit Sub
        Dim dic As New Dictionary(Of String, Object)
        Dim idx As String = dgv.SortedColumn.DataPropertyName
        Dim order As String = If(dgv.SortOrder = SortOrder.Ascending, "ASC", "DESC")
        dic("LAST_SORT") = String.Format("{0},{1}", idx, order)
        Using db As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadWrite)
            db.UpdateData("M_SYSTEM", dic, "", True, False)
            db.Commit()
        End Using
    End Sub
    Public Shared Function GetLastSortColumnInformation() As String
        Dim last_sort As String = ""
        Using db As New Fensavex.DB.MDBAssist(Fensavex.DB.MDBAssist.OpenMode.ReadOnlySharing)
            ' Passes "" as the fallback, so a caller gets an empty string when no value was
            ' stored, and RestoreSortColumn then does nothing.
            last_sort = CStr(db.ExecuteScalar("LAST_SORT", "M_SYSTEM", "", "", ""))
        End Using
        Return last_sort
    End Function
    ''' <summary>
    ''' Expects the "Property,direction" text from GetLastSortColumnInformation and sorts by the
    ''' first column bound to that property.
    ''' </summary>
    Public Shared Sub RestoreSortColumn(ByVal dgv As DataGridView, ByVal last_sort As String)
        ' An empty or malformed value does not split into exactly two parts, so the method returns
        ' without sorting.
        Dim tmp As String() = last_sort.Split(","c)
        If tmp.Length = 2 Then
            For Each col As DataGridViewColumn In dgv.Columns
                If col.DataPropertyName.Equals(tmp(0)) Then
                    ' Sorts only when the grid's current SortOrder differs from the saved
                    ' direction. A direction other than "ASC" or "DESC" matches neither branch, so
                    ' the loop continues without sorting.
                    If Not (dgv.SortOrder = SortOrder.Ascending) AndAlso tmp(1).Equals("ASC") Then
                        dgv.Sort(col, System.ComponentModel.ListSortDirection.Ascending)
                        Exit Sub
                    ElseIf Not (dgv.SortOrder = SortOrder.Descending) AndAlso tmp(1).Equals("DESC") Then
                        dgv.Sort(col, System.ComponentModel.ListSortDirection.Descending)
                        Exit Sub
                    End If
                End If
            Next
        End If
    End Sub
End Class
