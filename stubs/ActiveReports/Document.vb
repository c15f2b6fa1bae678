' Stand-in for the ActiveReports 3 report engine (Data Dynamics): the document model (pages drawn by a run).
Namespace DataDynamics.ActiveReports.Document

    Public Enum PageOrientation
        Portrait
        Landscape
    End Enum

    ''' <summary>The pages of the last Run.</summary>
    Public Class Document
        Public ReadOnly Property Pages As New List(Of Page)
    End Class

    ''' <summary>What a page shows at a place (inches): a text with its font and alignment, or a frame.</summary>
    Public Class PageItem
        Public Property Bounds As RectangleF
        Public Property Text As String
        Public Property Font As Font
        Public Property Format As StringFormat
        Public Property Border As Global.DataDynamics.ActiveReports.Border
        Public Property IsFrame As Boolean
    End Class

    ''' <summary>A page of a run (Width x Height inches with its Items); New Page serves to measure text in Font.</summary>
    Public Class Page
        Public Property Font As Font
        Public ReadOnly Property Width As Single
        Public ReadOnly Property Height As Single
        Public ReadOnly Property Items As New List(Of PageItem)

        Public Sub New()
        End Sub

        Friend Sub New(ByVal width As Single, ByVal height As Single)
            Me.Width = width
            Me.Height = height
        End Sub

        ''' <summary>Size of text in Font, in inches.</summary>
        Public Function MeasureText(ByVal text As String) As SizeF
            Return MeasureText(text, 0)
        End Function

        ''' <summary>Size of text in Font wrapped to width inches (0: no wrap).</summary>
        Friend Function MeasureText(ByVal text As String, ByVal width As Single) As SizeF
            Using bmp As New Bitmap(1, 1), g As Graphics = Graphics.FromImage(bmp)
                g.PageUnit = GraphicsUnit.Pixel
                Dim sz As SizeF = g.MeasureString(If(text, ""), Font, New SizeF(If(width > 0, width * g.DpiX, 0), 0), StringFormat.GenericTypographic)
                Return New SizeF(sz.Width / g.DpiX, sz.Height / g.DpiY)
            End Using
        End Function

        Friend Sub AddSection(ByVal section As Global.DataDynamics.ActiveReports.Section, ByVal x As Single, ByVal y As Single, ByVal height As Single)
            For Each c As Global.DataDynamics.ActiveReports.ARControl In section.Controls.Where(Function(ctl) ctl.Visible)
                Dim item As New PageItem With {.Bounds = New RectangleF(x + c.Left, y + c.Top, c.Width, c.Height), .IsFrame = TypeOf c Is Global.DataDynamics.ActiveReports.Shape}
                Dim lbl = TryCast(c, Global.DataDynamics.ActiveReports.Label)
                If lbl IsNot Nothing Then
                    item.Bounds = New RectangleF(item.Bounds.Location, New SizeF(c.Width, lbl.LaidHeight))
                    item.Text = lbl.Text
                    item.Font = lbl.Font
                    item.Border = lbl.Border
                    item.Format = New StringFormat(StringFormat.GenericTypographic)
                    item.Format.FormatFlags = item.Format.FormatFlags And Not StringFormatFlags.NoWrap
                    item.Format.Alignment = Align(lbl.StyleValue("text-align"), "center", "right")
                    item.Format.LineAlignment = Align(lbl.StyleValue("vertical-align"), "middle", "bottom")
                End If
                Items.Add(item)
            Next
        End Sub

        Private Shared Function Align(ByVal value As String, ByVal mid As String, ByVal far As String) As StringAlignment
            Return If(value = mid, StringAlignment.Center, If(value = far, StringAlignment.Far, StringAlignment.Near))
        End Function

        ''' <summary>Draws the page on g with its top-left corner at g's origin (g's page unit becomes Pixel).</summary>
        Public Sub Draw(ByVal g As Graphics)
            g.PageUnit = GraphicsUnit.Pixel
            Dim kx As Single = g.DpiX, ky As Single = g.DpiY
            Using pen As New Pen(Color.Black, kx / 100)
                For Each item As PageItem In Items
                    Dim r As New RectangleF(item.Bounds.X * kx, item.Bounds.Y * ky, item.Bounds.Width * kx, item.Bounds.Height * ky)
                    If item.IsFrame Then
                        g.DrawRectangle(pen, r.X, r.Y, r.Width, r.Height)
                        Continue For
                    End If
                    g.DrawString(item.Text, item.Font, Brushes.Black, r, item.Format)
                    Dim b = item.Border
                    If b.LeftStyle <> Global.DataDynamics.ActiveReports.BorderLineStyle.None Then g.DrawLine(pen, r.Left, r.Top, r.Left, r.Bottom)
                    If b.TopStyle <> Global.DataDynamics.ActiveReports.BorderLineStyle.None Then g.DrawLine(pen, r.Left, r.Top, r.Right, r.Top)
                    If b.RightStyle <> Global.DataDynamics.ActiveReports.BorderLineStyle.None Then g.DrawLine(pen, r.Right, r.Top, r.Right, r.Bottom)
                    If b.BottomStyle <> Global.DataDynamics.ActiveReports.BorderLineStyle.None Then g.DrawLine(pen, r.Left, r.Bottom, r.Right, r.Bottom)
                Next
            End Using
        End Sub
    End Class
End Namespace
