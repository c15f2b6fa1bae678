' Stand-in for the ActiveReports 3 report engine (Data Dynamics): the report class, its page settings and fields.
Imports System.ComponentModel

Namespace DataDynamics.ActiveReports

    ''' <summary>
    ''' Report: Run raises ReportStart, binds each record of DataSource to the sections' labels by DataField,
    ''' raises Format and lays the sections out on pages (Document.Pages). Positions and sizes are in inches.
    ''' </summary>
    Public Class ActiveReport3
        Inherits Component
        Implements ISupportInitialize

        Public Event ReportStart As EventHandler

        Public Property DataSource As Object
        Public Property MasterReport As Boolean
        Public Property PrintWidth As Single
        Public ReadOnly Property Fields As New FieldCollection
        Public ReadOnly Property PageSettings As New PageSettings
        Public ReadOnly Property Sections As New SectionCollection(Me)
        Public ReadOnly Property StyleSheet As New DDCssLib.StyleSheet
        Public ReadOnly Property Document As New Global.DataDynamics.ActiveReports.Document.Document

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Runs the report over its data source and fills Document.Pages.</summary>
        Public Sub Run()
            ' Only ReportStart and, for each section, Format are raised in this stub;
            ' ActiveReports also raises DataInitialize, FetchData and ReportEnd during a run.
            RaiseEvent ReportStart(Me, EventArgs.Empty)
            Document.Pages.Clear()
            Dim ps As PageSettings = Me.PageSettings
            Dim w As Single = ps.PaperWidth, h As Single = ps.PaperHeight
            If (ps.Orientation = Global.DataDynamics.ActiveReports.Document.PageOrientation.Landscape) = (w < h) Then
                w = ps.PaperHeight : h = ps.PaperWidth
            End If
            ' Only the first PageHeader and the first Detail are laid out here. ActiveReports also
            ' prints other sections, such as the report and page footers and group headers, but
            ' this stub never places them on a page.
            Dim header As Section = Sections.OfType(Of PageHeader).FirstOrDefault()
            Dim detail As Detail = Sections.OfType(Of Detail).FirstOrDefault()
            Dim records As IEnumerable = If(TypeOf DataSource Is IEnumerable AndAlso Not TypeOf DataSource Is String, DataSource, New Object() {DataSource})
            Dim cols As Integer = Math.Max(1, detail.ColumnCount)
            Dim colW As Single = (PrintWidth - (cols - 1) * detail.ColumnSpacing) / cols
            Dim bottom As Single = h - ps.Margins.Bottom
            Dim page As Global.DataDynamics.ActiveReports.Document.Page = Nothing
            Dim top As Single, y As Single, col As Integer, rowH As Single
            For Each rec As Object In records
                Fields.Current = rec
                Dim hgt As Single = detail.Prepare(Fields)
                Dim newPage As Boolean = page Is Nothing
                If detail.ColumnDirection = ColumnDirection.AcrossDown Then
                    If col = cols Then col = 0 : y += rowH : rowH = 0
                    newPage = newPage OrElse (col = 0 AndAlso y + hgt > bottom)
                ElseIf Not newPage AndAlso y + hgt > bottom Then
                    col += 1 : y = top
                    newPage = col = cols
                End If
                If newPage Then
                    page = New Global.DataDynamics.ActiveReports.Document.Page(w, h)
                    Document.Pages.Add(page)
                    top = ps.Margins.Top : col = 0 : rowH = 0
                    If header IsNot Nothing Then
                        page.AddSection(header, ps.Margins.Left, top, header.Prepare(Fields))
                        top += header.Height
                    End If
                    y = top
                End If
                page.AddSection(detail, ps.Margins.Left + col * (colW + detail.ColumnSpacing), y, hgt)
                If detail.ColumnDirection = ColumnDirection.AcrossDown Then
                    col += 1 : rowH = Math.Max(rowH, hgt)
                Else
                    y += hgt
                End If
            Next
            Fields.Current = Nothing
        End Sub
    End Class

    Public Class PageSettings
        Public Property DefaultPaperSize As Boolean
        Public Property Orientation As Global.DataDynamics.ActiveReports.Document.PageOrientation
        Public Property PaperKind As System.Drawing.Printing.PaperKind
        Public Property PaperWidth As Single = 8.267716!
        Public Property PaperHeight As Single = 11.69291!
        Public ReadOnly Property Margins As New Margins
    End Class

    Public Class Margins
        Public Property Left As Single = 1
        Public Property Right As Single = 1
        Public Property Top As Single = 1
        Public Property Bottom As Single = 1
    End Class

    ''' <summary>Fields of the current record: a field named like a property of the record reads that property.</summary>
    Public Class FieldCollection
        Private ReadOnly items As New Dictionary(Of String, Field)(StringComparer.OrdinalIgnoreCase)
        Friend Current As Object

        Public Function Add(ByVal name As String) As Field
            Dim f As New Field(Me, name)
            items(name) = f
            Return f
        End Function

        Default Public ReadOnly Property Item(ByVal name As String) As Field
            Get
                Dim f As Field = Nothing
                Return If(items.TryGetValue(name, f), f, Add(name))
            End Get
        End Property
    End Class

    Public Class Field
        Private ReadOnly owner As FieldCollection
        Private ReadOnly name As String

        Friend Sub New(ByVal owner As FieldCollection, ByVal name As String)
            Me.owner = owner
            Me.name = name
        End Sub

        Public ReadOnly Property Value As Object
            Get
                If owner.Current Is Nothing Then Return Nothing
                ' A field reads only a public property of the record object, matched by name.
                ' ActiveReports binds fields to the columns of a DataTable or a data reader, and
                ' this stub does not look those up.
                Dim p = owner.Current.GetType().GetProperty(name)
                Return If(p Is Nothing, Nothing, p.GetValue(owner.Current, Nothing))
            End Get
        End Property
    End Class
End Namespace
