''' <summary>
''' An ActiveReports label report that prints one detail row per PrintData item, each built from a
''' customer record using either home or workplace details. The constructor builds a ladder of fonts
''' from 7 to 15 points and stores the list. ReportStart binds that list as the data source. Each
''' time a detail row formats, every label is reset to the smallest font and then grown step by step
''' while its measured text still fits the label's box and stays at or below the size stored in its
''' Tag.
''' </summary>
Public Class rptLabelPrint10

    Public Class PrintData
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Zip and Address come from either the workplace or the home fields. Where the name goes
        ''' depends on CustomerTypeId. If it is nonzero, the name plus CustomerRyaku goes in
        ''' CompanyName. If it is zero and workplace info is used, the name goes in CustomerName,
        ''' and the workplace name goes in CompanyName.
        ''' </summary>
        Public Sub New(ByVal cd As CustomerData, ByVal use_workplace_info As Boolean)
            If use_workplace_info Then
                Me.Zip = "〒" & cd.WorkPlaceZipCode
                Me.Address = cd.WorkPlaceAddress1 & vbCrLf & cd.WorkPlaceAddress2
            Else
                Me.Zip = "〒" & cd.ZipCode
                Me.Address = cd.Address1 & vbCrLf & cd.Address2
            End If

            If cd.CustomerTypeId <> 0 Then
                Me.CompanyName = cd.CustomerName & " " & cd.CustomerRyaku
            Else
                If use_workplace_info Then
                    Me.CustomerName = cd.CustomerName & " " & cd.CustomerRyaku
                    ' 勤務先担当者は主婦以外では現在は指定できないので、勤務先名をそのまま使用する
                    Me.CompanyName = cd.WorkPlaceName
                    ' Line breaks inside the unit and post are turned into spaces, so both print
                    ' on one line.
                    Me.UnitPost = cd.WorkPlaceUnit.Replace(vbCrLf, " ") & " " & _
                                                 cd.WorkPlacePost.Replace(vbCrLf, " ")
                Else
                    Me.CompanyName = cd.CustomerName & " " & cd.CustomerRyaku
                End If
            End If
        End Sub

        ''' <summary>
        ''' This field and the other backing fields start as empty strings, so any property the
        ''' constructor leaves unset returns empty text.
        ''' </summary>
        Private _zip As String = ""
        Public Property Zip() As String
            Get
                Return _zip
            End Get
            Set(ByVal value As String)
                _zip = value
            End Set
        End Property

        Private _address As String = ""
        Public Property Address() As String
            Get
                Return _address
            End Get
            Set(ByVal value As String)
                _address = value
            End Set
        End Property

        Private _companyName As String = ""
        Public Property CompanyName() As String
            Get
                Return _companyName
            End Get
            Set(ByVal value As String)
                _companyName = value
            End Set
        End Property

        Private _unitPost As String = ""
        Public Property UnitPost() As String
            Get
                Return _unitPost
            End Get
            Set(ByVal value As String)
                _unitPost = value
            End Set
        End Property

        Private _customerName As String = ""
        Public Property CustomerName() As String
            Get
                Return _customerName
            End Get
            Set(ByVal value As String)
                _customerName = value
            End Set
        End Property
    End Class


    Private printDataList As List(Of PrintData) = Nothing

    Private measurePage As DataDynamics.ActiveReports.Document.Page = Nothing
    Private measureFonts As Font() = Nothing

    Public Sub New(ByVal print_data_list As List(Of PrintData))
        '' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' This page is never printed; Detail_Format uses it to measure text.
        measurePage = New DataDynamics.ActiveReports.Document.Page

        Dim lblTemplate As DataDynamics.ActiveReports.Label = Me.lblZip
        Dim lstFont As List(Of Font) = New List(Of Font)
        Dim baseFont As Font = lblTemplate.Font
        Dim fontSize As Single = 7.0F
        Dim newFont As Font = Nothing
        ' Steps of 0.5 from 7.0 to 15.0 give 17 fonts in ascending order. Detail_Format relies on
        ' this order to stop at the first size that fails.
        While fontSize <= 15.0F
            newFont = New Font(baseFont.FontFamily, fontSize)
            lstFont.Add(newFont)
            fontSize = fontSize + 0.5F
        End While
        measureFonts = lstFont.ToArray()

        Me.printDataList = print_data_list
    End Sub

    Private Sub rptLabelPrint10_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Me.DataSource = Me.printDataList
    End Sub

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        For Each ctl As DataDynamics.ActiveReports.ARControl In Me.Detail.Controls
            If TypeOf (ctl) Is DataDynamics.ActiveReports.Label Then
                Dim lbl As DataDynamics.ActiveReports.Label = ctl
                ' Tag holds each label's maximum point size, converted implicitly to Single.
                Dim fontSizeOrg As Single = lbl.Tag
                ' ラベルのフォントをリセット
                lbl.Font = measureFonts(0)
                For Each fnt As Font In measureFonts
                    ' 計測するテキストにフォントを設定
                    Me.measurePage.Font = fnt

                    ' テキストの描画サイズを計測
                    Dim textSize As SizeF = Me.measurePage.MeasureText(lbl.Text)

                    ' For example, take a label whose Tag is 10 and whose text fits up to 12
                    ' points. It ends at 10, because the 10.5 step exceeds Tag. If instead the
                    ' text overflows at 9 points, the label keeps 8.5.
                    If lbl.Width < textSize.Width Then
                        Exit For
                    End If

                    If lbl.Height < textSize.Height Then
                        Exit For
                    End If

                    If fontSizeOrg < fnt.Size Then
                        Exit For
                    End If

                    ' サイズに空きがあればラベルにフォントを適用し、次の大きさをチェック
                    lbl.Font = fnt
                Next


            End If
        Next
    End Sub
End Class
