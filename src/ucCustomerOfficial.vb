' Shows one customer's officials and linked customers together in one grid, and keeps customer
' links two-way through comma-separated customer IDs in the STAFF_LINK column of M_CUSTOMER_OTHER.
' Reload builds the grid from official rows in M_CUSTOMER_OFFICIAL and from one lookup per ID in
' Customer.StaffLink. Link rows carry an official ID of -1, which the button, delete and add-link
' paths use to tell them apart from officials. The shared button handler opens an edit dialog or
' changes links and then calls Reload. Customer must be set before Reload or any button does work.
Imports Fensavex.DB
Imports Fensavex.DB.MDBAssist
Imports Fensavex.Extensions
Public Class ucCustomerOfficial
    ''' <summary>
    ''' Event data for OfficialJumpClicked; CustomerId is the linked customer to open, and stays -1
    ''' unless set.
    ''' </summary>
    Public Class OfficialJumpEventArgs
        Inherits EventArgs
        Public Property CustomerId As Long = -1
    End Class

    ''' <summary>
    ''' The customer whose officials are shown; Reload does nothing while it is Nothing, and the
    ''' link methods overwrite its StaffLink.
    ''' </summary>
    Private _customer As CustomerData = Nothing
    Public Property Customer() As CustomerData
        Get
            Return _customer
        End Get
        Set(ByVal value As CustomerData)
            _customer = value
        End Set
    End Property

    ''' <summary>
    ''' Raised only from a link row's jump cell, and only when its link ID differs from the current
    ''' customer.
    ''' </summary>
    Public Event OfficialJumpClicked As EventHandler(Of OfficialJumpEventArgs)

    Private Sub ucCustomerOfficial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub Initialize()

    End Sub

    Public Sub Reload()

        If Me.Customer Is Nothing Then Return
        Me.dgvOfficial.Rows.Clear()

        ' The grid was just cleared, so this shows 0 until the count is refreshed at the end.
        Me.lblOfficialCount.Text = String.Format("表示件数 {0:N0}件", Me.dgvOfficial.Rows.Count)

        Dim os As Object()
        Dim sql As String
        Dim ph As Dictionary(Of String, Object)

        sql = "
 SELECT
   MCF.*
  ,MOT.OFFICIAL_TYPE_NAME
 FROM
   M_CUSTOMER_OFFICIAL MCF
   LEFT OUTER JOIN
   M_OFFICIAL_TYPE MOT
   ON MCF.OFFICIAL_TYPE_ID = MOT.OFFICIAL_TYPE_ID
 WHERE
   CUSTOMER_ID = @wh_CUSTOMER_ID
 ORDER BY
   VAL(OFFICIAL_CODE) ASC
 
 "
        ph = New Dictionary(Of String, Object)
        ph("@wh_CUSTOMER_ID") = Me.Customer.CustomerId
        ' Thirteen slots, one per grid column, filled by each column's Index so designer column
        ' order does not matter.
        os = New Object(13 - 1) {}
        Using ma As New MDBAssist(OpenMode.ReadOnly)
            ma.ExecuteReader(sql, ph)
            Do While ma.Read
                os = New Object(13 - 1) {}
                ' Official rows store the current customer's own ID here, so the jump click
                ' compares equal and raises nothing.
                os(colOfficialLinkId.Index) = ma("CUSTOMER_ID", -1)
                os(colOfficialId.Index) = ma("OFFICIAL_ID", -1)
                ' An empty jump value makes CellPainting draw only the background, hiding the
                ' button on official rows.
                os(colOfficialLinkJump.Index) = ""
                os(colOfficialType.Index) = ma("OFFICIAL_TYPE_NAME", "")
                os(colOfficialCode.Index) = ma("OFFICIAL_CODE", "")
                os(colOfficialName.Index) = ma("OFFICIAL_NAME", "")
                os(colOfficialKana.Index) = ma("OFFICIAL_KANA", "")
                os(colOfficialTel.Index) = ma("OFFICIAL_TEL", "")
                os(colOfficialMail.Index) = ma("OFFICIAL_MAIL", "")
                os(colOfficialCompany.Index) = ma("OFFICIAL_COMPANY_NAME", "")
                os(colOfficialUnit.Index) = ma("OFFICIAL_UNIT", "")
                os(colOfficialPost.Index) = ma("OFFICIAL_POST", "")
                os(colOfficialMemo.Index) = ma("OFFICIAL_MEMO", "")
                Me.dgvOfficial.Rows.Add(os)
            Loop
        End Using
        ' For example, StaffLink "12,40" gives two lookups; an ID with no customer row adds
        ' nothing.
        If Me.Customer.StaffLink <> "" Then
            Dim ids As String() = Me.Customer.StaffLink.Split(","c)

            sql = " 
 SELECT
   *
 FROM
   M_CUSTOMER MC
   LEFT OUTER JOIN
   M_CUSTOMER_DETAIL MCD
   ON MC.CUSTOMER_ID = MCD.CUSTOMER_ID
 WHERE
   MC.CUSTOMER_ID = @wh_CUSTOMER_ID
 "
            Using ma As New MDBAssist(OpenMode.ReadOnly)
                For Each id As String In ids
                    ' The same parameter dictionary is reused, and the ID is passed as the split
                    ' string.
                    ph("@wh_CUSTOMER_ID") = id
                    ma.ExecuteReader(sql, ph)
                    If ma.Read Then
                        os = New Object(13 - 1) {}
                        os(colOfficialLinkId.Index) = id
                        ' -1 marks a link row; btnFunction_Click, addStaffLink and DeleteStaffLink
                        ' all test this column to find links.
                        os(colOfficialId.Index) = -1
                        os(colOfficialLinkJump.Index) = "移動"
                        os(colOfficialType.Index) = "リンク"
                        ' The L prefix sets link codes apart; DeleteStaffLink strips it again for
                        ' its confirmation text.
                        os(colOfficialCode.Index) = "L" & ma("CUSTOMER_CODE", "").ToString()
                        os(colOfficialName.Index) = ma("CUSTOMER_NAME", "")
                        os(colOfficialKana.Index) = ma("CUSTOMER_KANA", "")
                        os(colOfficialTel.Index) = ma("TEL1", "")
                        os(colOfficialMail.Index) = ma("MAIL", "")
                        os(colOfficialCompany.Index) = ma("WORKPLACE_NAME", "")
                        os(colOfficialUnit.Index) = ma("WORKPLACE_UNIT", "")
                        os(colOfficialPost.Index) = ma("WORKPLACE_POST", "")
                        os(colOfficialMemo.Index) = ""
                        Me.dgvOfficial.Rows.Add(os)
                    End If
                Next
            End Using
        End If

        Me.lblOfficialCount.Text = String.Format("表示件数 {0:N0}件", Me.dgvOfficial.Rows.Count)
        ' Mail cells are coloured like links because clicking one starts a mail to that address.
        For Each r As DataGridViewRow In Me.dgvOfficial.Rows
            r.Cells(Me.colOfficialMail.Index).Style.ForeColor = Color.SteelBlue
        Next

        ' This sort replaces the order from the official query and puts link rows among the
        ' officials by code.
        Me.dgvOfficial.Sort(Me.colOfficialCode, System.ComponentModel.ListSortDirection.Ascending)
    End Sub

    Private Sub dgvOfficial_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvOfficial.CellPainting
        ' CStr of a missing value is Nothing, so official rows with no jump text are also treated
        ' as empty here.
        If e.ColumnIndex = Me.colOfficialLinkJump.Index AndAlso String.IsNullOrEmpty(CStr(e.Value)) Then
            Dim selected As Boolean = (e.State And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected
            e.PaintBackground(e.CellBounds, selected)
            e.Handled = True
        End If
    End Sub

    Private Sub dgvOfficial_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOfficial.CellContentClick
        If e.RowIndex < 0 Then Return
        ' Only the mail and jump columns react; mail addresses that are blank or whitespace are
        ' ignored.
        If e.ColumnIndex <> Me.colOfficialMail.Index AndAlso e.ColumnIndex <> Me.colOfficialLinkJump.Index Then Return
        If e.ColumnIndex = Me.colOfficialMail.Index Then
            Dim address As String = CStr(Me.dgvOfficial.Item(e.ColumnIndex, e.RowIndex).Value)
            If Not String.IsNullOrEmpty(address) Then
                If address.Trim() = "" Then Return
                Utility.Execute.SendMail(address, True)
            End If
        Else
            Dim args As New OfficialJumpEventArgs
            ' Official rows hold the current customer's ID, so this check lets only link rows
            ' raise the event.
            Dim link_customer_id As Long = CLng(Me.dgvOfficial.Rows(e.RowIndex).Cells(Me.colOfficialLinkId.Index).Value)
            If Me.Customer.CustomerId = link_customer_id Then Return
            args.CustomerId = CLng(Me.dgvOfficial.Rows(e.RowIndex).Cells(Me.colOfficialLinkId.Index).Value)
            RaiseEvent OfficialJumpClicked(Me, args)
        End If
    End Sub

    ''' <summary>
    ''' The hand cursor shows only over a non-empty mail cell; every other cell, and leaving the
    ''' grid, resets it.
    ''' </summary>
    Private Sub dgvOfficial_CellMouseEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOfficial.CellMouseEnter
        If e.RowIndex < 0 Then Return
        If e.ColumnIndex < 0 Then Return
        If e.ColumnIndex = Me.colOfficialMail.Index Then
            Dim address As String = CStr(Me.dgvOfficial.Item(e.ColumnIndex, e.RowIndex).Value)
            If String.IsNullOrEmpty(address) Then
                Me.dgvOfficial.Cursor = Cursors.Default
            Else
                Me.dgvOfficial.Cursor = Cursors.Hand
            End If
        Else
            Me.dgvOfficial.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub dgvOfficial_CellMouseLeave(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOfficial.CellMouseLeave
        Me.dgvOfficial.Cursor = Cursors.Default
    End Sub

    Private Sub btnFunction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click, btnAddLink.Click, btnInsert.Click, btnUpdate.Click
        Dim f As Form = Nothing

        ' Stays -1 with no selection, and is -1 when a link row is selected, which blocks Update
        ' and routes Delete to link removal.
        Dim official_id As Long = -1
        If 0 < Me.dgvOfficial.SelectedRows.Count Then
            official_id = CLng(Me.dgvOfficial.SelectedRows(0).Cells(Me.colOfficialId.Index).Value)
        End If

        ' Each branch either shows a dialog, sets f for the shared dialog step below, or changes
        ' links directly; cancelling a dialog returns without Reload.
        Select Case True
            Case sender Is Me.btnAddLink
                Dim link_customer_ids As Long() = Nothing

                Using f2 As New DialogSelectCustomer()
                    If Not f2.ShowDialog(Me) = DialogResult.OK Then Return
                    link_customer_ids = f2.SelectedCustomerIds
                End Using
                addStaffLink(link_customer_ids)
            Case sender Is Me.btnInsert
                f = New FormEditOfficial(Me.Customer.CustomerId, EditMode.Insert, -1)

            Case sender Is Me.btnUpdate
                If official_id <= 0 Then Return
                If Me.dgvOfficial.SelectedRows.Count <= 0 Then Return
                f = New FormEditOfficial(Me.Customer.CustomerId, EditMode.Update, official_id)

            Case sender Is Me.btnDelete
                If Not Me.dgvOfficial.SelectedRows.Count > 0 Then Return
                If official_id <= 0 Then
                    ' Link removal needs no dialog, so f stays Nothing and control goes straight
                    ' to Reload.
                    DeleteStaffLink()
                Else
                    f = New FormEditOfficial(Me.Customer.CustomerId, EditMode.Delete, official_id)
                End If
        End Select

        If f IsNot Nothing Then
            ' Using disposes the edit form whether or not it returns OK.
            Using f
                If Not f.ShowDialog(Me) = DialogResult.OK Then Return
            End Using
        End If

        Me.Reload()
    End Sub

    Private Sub addStaffLink(ByVal id_array As Long())
        ' Builds the union of the links already in the grid and the chosen IDs, saves it for this
        ' customer, then writes the reverse link on each newly added customer, all in one writable
        ' session committed at the end.
        If Not DataBase.CheckWritePermission(True) Then Return

        If id_array Is Nothing Then Return
        If id_array.Length = 0 Then Return

        Dim ph As New Dictionary(Of String, Object)
        Dim wh As New Dictionary(Of String, Object)

        Dim sa As New List(Of String)
        Dim la As New List(Of Long)
        Dim link_id As Long
        ' Existing links are read from the grid rows with official ID 0 or below, not from the
        ' StaffLink string.
        For Each r As DataGridViewRow In Me.dgvOfficial.Rows
            Dim off_id As Long = CLng(r.Cells(Me.colOfficialId.Index).Value)
            If off_id <= 0 Then
                link_id = CLng(r.Cells(Me.colOfficialLinkId.Index).Value)
                sa.Add(CStr(link_id))
            End If
        Next

        Dim sid As String
        For Each lid As Long In id_array
            sid = lid.ToString()
            ' Duplicates are skipped, and only new IDs go into la, so reverse links are written
            ' only for them.
            If Not sa.Contains(sid) Then
                sa.Add(sid)
                la.Add(lid)
            End If
        Next

        ' This is a string sort, so for example 100, 25 and 7 join as "100,25,7".
        sa.Sort()
        Dim ls As String = String.Join(",", sa.ToArray)
        ' The in-memory StaffLink is updated before the database write, so the next Reload uses
        ' the new list.
        Me.Customer.StaffLink = ls
        ph("STAFF_LINK") = ls
        wh("CUSTOMER_ID") = Me.Customer.CustomerId

        Using ma As New MDBAssist(OpenMode.Writable)
            ma.UpdateData("M_CUSTOMER_OTHER", ph, wh, True, False)

            For Each id As Long In la
                addLinkedStaffLink(ma, id)
            Next

            ma.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' Appends the current customer to another customer's STAFF_LINK through the caller's session;
    ''' the caller must commit.
    ''' </summary>
    Public Sub addLinkedStaffLink(ByVal ma As MDBAssist, ByVal id As Long)

        Dim ph As New Dictionary(Of String, Object)
        Dim wh As New Dictionary(Of String, Object)

        Dim sa As New List(Of String)

        Dim wh_s As String = "CUSTOMER_ID = " & id.ToString()
        Dim ls As String = CStr(ma.ExecuteScalar("STAFF_LINK", "M_CUSTOMER_OTHER", wh_s, "", ""))
        sa.AddRange(ls.Split(","c))
        ' Walks backwards so RemoveAt does not shift entries not yet checked; for example "5,,7"
        ' becomes 5 and 7 before 9 is appended as "5,7,9".
        For z As Integer = sa.Count - 1 To 0 Step -1
            If Not IsNumeric(sa(z)) Then sa.RemoveAt(z)
        Next

        ' Already linked in the other direction, so nothing is written.
        If sa.Contains(Me.Customer.CustomerId.ToString()) Then Return
        sa.Add(Me.Customer.CustomerId.ToString())

        ls = String.Join(",", sa.ToArray)

        ph("STAFF_LINK") = ls
        wh("CUSTOMER_ID") = id

        ma.UpdateData("M_CUSTOMER_OTHER", ph, wh, True, False)

    End Sub

    Private Sub DeleteStaffLink()
        ' Asks for confirmation, removes the selected link row from the grid, rebuilds StaffLink
        ' from the remaining link rows, then removes the reverse link, committing both in one
        ' session.
        If Not DataBase.CheckWritePermission(True) Then Return

        Dim msg As String = "顧客番号:{1}{0}顧客名:{2}{0}{0}この顧客とのリンクを解除します。{0}よろしいですか？"
        Dim lcust_code As String = CStr(Me.dgvOfficial.SelectedRows(0).Cells(Me.colOfficialCode.Index).Value)
        Dim lcust_name As String = CStr(Me.dgvOfficial.SelectedRows(0).Cells(Me.colOfficialName.Index).Value)
        ' Undoes the L prefix added in Reload so the message shows the plain customer code.
        If lcust_code.StartsWith("L") Then lcust_code = lcust_code.Substring(1)

        msg = String.Format(msg, vbLf, lcust_code, lcust_name)
        If Not MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "リンク解除") = MsgBoxResult.Yes Then Return

        Dim ph As New Dictionary(Of String, Object)
        Dim wh As New Dictionary(Of String, Object)
        Dim sa As New List(Of String)

        Dim row_index As Integer = Me.dgvOfficial.SelectedRows(0).Index
        Dim link_customer_id As Long = CLng(Me.dgvOfficial.SelectedRows(0).Cells(Me.colOfficialLinkId.Index).Value)
        ' The row is removed first so the loop below rebuilds the list without it, in grid order
        ' rather than sorted.
        Me.dgvOfficial.Rows.RemoveAt(row_index)

        Dim off_id As Long
        Dim l_cust_id As Long

        For Each r As DataGridViewRow In Me.dgvOfficial.Rows
            off_id = CLng(r.Cells(Me.colOfficialId.Index).Value)
            ' Only rows with official ID below zero count as links here.
            If off_id < 0 Then
                l_cust_id = CLng(r.Cells(Me.colOfficialLinkId.Index).Value)
                sa.Add(CStr(l_cust_id))
            End If
        Next

        Dim ls As String = String.Join(",", sa.ToArray)

        Me.Customer.StaffLink = ls
        ph("STAFF_LINK") = ls
        wh("CUSTOMER_ID") = Me.Customer.CustomerId

        Using ma As New MDBAssist(OpenMode.Writable)
            ma.UpdateData("M_CUSTOMER_OTHER", ph, wh, True, False)

            Me.DeleteLinkedStaffLink(ma, link_customer_id)

            ma.Commit()
        End Using

    End Sub

    ''' <summary>
    ''' Removes the current customer from the other customer's STAFF_LINK through the caller's
    ''' session; non-numeric entries are kept as they are.
    ''' </summary>
    Private Sub DeleteLinkedStaffLink(ByVal ma As MDBAssist, ByVal customer_id As Long)

        Dim ph As New Dictionary(Of String, Object)
        Dim wh As New Dictionary(Of String, Object)
        Dim sa As New List(Of String)

        Dim wh_s As String = "CUSTOMER_ID = " & customer_id.ToString()
        Dim ls As String = CStr(ma.ExecuteScalar("STAFF_LINK", "M_CUSTOMER_OTHER", wh_s, "", ""))
        sa.AddRange(ls.Split(","c))
        Dim l_cust_id As Long
        ' Only the first matching entry is removed; for example "3,9,12" with the current customer
        ' 9 becomes "3,12".
        For z As Integer = 0 To sa.Count - 1
            If Not IsNumeric(sa(z)) Then Continue For
            l_cust_id = CLng(sa(z))
            If l_cust_id = Me.Customer.CustomerId Then
                sa.RemoveAt(z)
                ' Leaving at once is needed because the loop bound was fixed before RemoveAt
                ' shortened the list.
                Exit For
            End If
        Next
        ls = String.Join(",", sa.ToArray)

        ph("STAFF_LINK") = ls
        wh("CUSTOMER_ID") = customer_id

        ma.UpdateData("M_CUSTOMER_OTHER", ph, wh, True, False)

    End Sub

    Private Sub dgvOfficial_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOfficial.CellDoubleClick
        ' A double-click behaves like the Update button, so on a link row it does nothing.
        Me.btnUpdate.PerformClick()
    End Sub
End Class
