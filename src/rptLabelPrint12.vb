''' <summary>
''' Turns customer records into label rows, binds them to an ActiveReports report and sizes each
''' label's font to fit its text on every printed row. The constructor builds an ascending set of
''' fonts from lblZip's font family and keeps the row list. ReportStart hands that list to the
''' report as its data source. Detail_Format then measures each label's text on a scratch Page with
''' each font in turn and keeps the largest one that still fits.
''' </summary>
Public Class rptLabelPrint12

    Public Class PrintData

#Region "プロパティ定義"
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
#End Region

        Public Sub New()

        End Sub
        ''' <summary>
        ''' Uses either the workplace or the home zip and address, with the two address lines joined
        ''' by CRLF. Non-personal customers get only CompanyName. Personal customers on a workplace
        ''' label get their name in CustomerName, the workplace in CompanyName, and unit and post
        ''' flattened onto one line.
        ''' </summary>
        Public Sub New(ByVal cd As CustomerData, ByVal use_workplace_info As Boolean)
            If use_workplace_info Then
                Zip = "〒" & cd.WorkPlaceZipCode
                Address = cd.WorkPlaceAddress1 & vbCrLf & cd.WorkPlaceAddress2
            Else
                Zip = "〒" & cd.ZipCode
                Address = cd.Address1 & vbCrLf & cd.Address2
            End If
            If cd.CustomerTypeId <> CustomerTypes.Personal Then
                '家族以外の場合は名前を移すだけ
                CompanyName = cd.CustomerName & " " & cd.CustomerRyaku
            ElseIf use_workplace_info Then
                CustomerName = cd.CustomerName & " " & cd.CustomerRyaku
                '会社名とその下へ細かい名前を移す
                CompanyName = cd.WorkPlaceName
                UnitPost = cd.WorkPlaceUnit.Replace(vbCrLf, " ") & " " & cd.WorkPlacePost.Replace(vbCrLf, " ")
            Else
                CompanyName = cd.CustomerName & " " & cd.CustomerRyaku
            End If
        End Sub
    End Class

    Dim printDataList As List(Of PrintData) = Nothing

    Private Sub rptLabelPrint12_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        Me.DataSource = printDataList
    End Sub

    ''' <summary>
    ''' Keeps the list reference, which becomes the DataSource when ReportStart fires.
    ''' </summary>
    Public Sub New(ByVal print_data_list As List(Of PrintData))

        '何よりもこの呼び出しを先に行う
        InitializeComponent()

        Me.measurePage = New DataDynamics.ActiveReports.Document.Page
        Dim fontList As New List(Of System.Drawing.Font)
        Dim baseFont = Me.lblZip.Font
        Dim font As System.Drawing.Font
        ' Produces 17 fonts (7, 7.5, … 15) in ascending order, which the fitting loop in
        ' Detail_Format relies on.
        For i As Single = 7 To 15 Step 0.5 'フォント設定を用意
            font = New System.Drawing.Font(baseFont.FontFamily, i)
            fontList.Add(font)
        Next
        measureFonts = fontList.ToArray()

        printDataList = print_data_list
    End Sub

    Private measurePage As DataDynamics.ActiveReports.Document.Page = Nothing
    Private measureFonts() As System.Drawing.Font = Nothing

    Private Sub Detail_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail.Format
        For Each obj As DataDynamics.ActiveReports.ARControl In Me.Detail.Controls
            If TypeOf obj Is DataDynamics.ActiveReports.Label Then
                Dim lbl As DataDynamics.ActiveReports.Label = CType(obj, DataDynamics.ActiveReports.Label)
                ' Tag must convert to Single and caps the chosen size. With a Tag of 10, fonts 7
                ' through 10 are accepted and the loop stops at 10.5.
                Dim preferred_text_size As Single = CType(lbl.Tag, Single)
                ' Resetting to the smallest font first keeps a previous row's larger font from
                ' remaining when even 7pt does not fit.
                lbl.Font = measureFonts(0) 'デフォルトのフォント
                For Each font As System.Drawing.Font In measureFonts
                    'フォント設定を変更するたびに計らないと計算がおかしくなります。
                    measurePage.Font = font
                    Dim textSize As SizeF = measurePage.MeasureText(lbl.Text) '指定されたフォントで測定
                    ' Because the fonts ascend, the first one that overflows the width or height,
                    ' or exceeds the Tag size, ends the search. The label keeps the last font that
                    ' passed all three checks.
                    If lbl.Width < textSize.Width Then
                        Exit For
                    End If
                    If lbl.Height < textSize.Height Then
                        Exit For
                    End If
                    If preferred_text_size < font.Size Then
                        Exit For
                    End If
                    lbl.Font = font
                Next
            End If
        Next
    End Sub
End Class
