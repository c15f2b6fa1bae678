' Stand-in for the ActiveReports 3 report engine (Data Dynamics): report sections.
Namespace DataDynamics.ActiveReports

    Public Class Section
        Public Event Format As EventHandler

        Friend Report As ActiveReport3
        Public Property Name As String
        Public Property Height As Single
        Public ReadOnly Property Controls As New ControlCollection(Me)

        ''' <summary>Binds the labels to the current record, raises Format and returns the height the section needs.</summary>
        Friend Function Prepare(ByVal fields As FieldCollection) As Single
            For Each lbl As Label In Controls.OfType(Of Label)()
                If Not String.IsNullOrEmpty(lbl.DataField) Then lbl.Text = Convert.ToString(fields(lbl.DataField).Value)
            Next
            ' Only Format is raised here; ActiveReports also raises BeforePrint and AfterPrint for
            ' each section.
            RaiseEvent Format(Me, EventArgs.Empty)
            Dim hgt As Single = Height
            For Each lbl As Label In Controls.OfType(Of Label)()
                lbl.LaidHeight = lbl.Height
                If TypeOf lbl Is TextBox AndAlso CType(lbl, TextBox).CanGrow Then
                    Dim pg As New Global.DataDynamics.ActiveReports.Document.Page With {.Font = lbl.Font}
                    lbl.LaidHeight = Math.Max(lbl.Height, pg.MeasureText(lbl.Text, lbl.Width).Height)
                End If
                hgt = Math.Max(hgt, lbl.Top + lbl.LaidHeight)
            Next
            Return hgt
        End Function
    End Class

    ''' <summary>The section printed once per record.</summary>
    Public Class Detail
        Inherits Section
        Public Property ColumnCount As Integer = 1
        Public Property ColumnDirection As ColumnDirection
        Public Property ColumnSpacing As Single
        ''' <summary>
        ''' KeepTogether is never read in this stub; in ActiveReports it keeps a section from being
        ''' split across pages.
        ''' </summary>
        Public Property KeepTogether As Boolean
    End Class

    ''' <summary>The section printed at the top of every page.</summary>
    Public Class PageHeader
        Inherits Section
    End Class

    Public Enum ColumnDirection
        DownAcross
        AcrossDown
    End Enum

    Public Class SectionCollection
        Inherits System.Collections.ObjectModel.Collection(Of Section)
        Private ReadOnly report As ActiveReport3

        Friend Sub New(ByVal report As ActiveReport3)
            Me.report = report
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Section)
            item.Report = report
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class ControlCollection
        Inherits System.Collections.ObjectModel.Collection(Of ARControl)
        Private ReadOnly section As Section

        Friend Sub New(ByVal section As Section)
            Me.section = section
        End Sub

        Public Sub AddRange(ByVal controls As ARControl())
            For Each c As ARControl In controls
                c.Section = section
                Add(c)
            Next
        End Sub
    End Class
End Namespace
