' Stands in for the maker's library (Fensavex): a date text box with a drop-down calendar.
Imports System.Globalization

Namespace Fensavex.Controls

  ''' <summary>Value is the date in Text (Nothing when empty or not a date); F4 or a double click opens a calendar.</summary>
  Public Class CalendarTextBox
    Inherits TextBox

    Public Enum CultureTypes
      System = 0
      Japanese = 1
    End Enum

    Public Property DateFormat As String = "yyyy/MM/dd"
    Public Property CultureType As CultureTypes = CultureTypes.System

    Private ReadOnly Property Culture As CultureInfo
      Get
        Return If(CultureType = CultureTypes.Japanese, CultureInfo.GetCultureInfo("ja-JP"), CultureInfo.CurrentCulture)
      End Get
    End Property

    Public Property Value As Date?
      Get
        Return DateTimeTextBox.ParseText(Text, DateFormat, Culture)
      End Get
      Set(ByVal v As Date?)
        Text = If(v.HasValue, v.Value.ToString(DateFormat, Culture), "")
      End Set
    End Property

    Public ReadOnly Property IsDate As Boolean
      Get
        Return Value.HasValue
      End Get
    End Property

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
      If IsDate Then Value = Value
      MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
      If e.KeyCode = Keys.F4 Then ShowCalendar()
      MyBase.OnKeyDown(e)
    End Sub

    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
      ShowCalendar()
      MyBase.OnDoubleClick(e)
    End Sub

    Private Sub ShowCalendar()
      If [ReadOnly] OrElse Not Enabled Then Return
      Dim cal As New MonthCalendar With {.MaxSelectionCount = 1}
      If IsDate Then cal.SetDate(Value.Value)
      Dim drop As New ToolStripDropDown With {.Padding = Padding.Empty}
      drop.Items.Add(New ToolStripControlHost(cal) With {.Padding = Padding.Empty})
      AddHandler cal.DateSelected, Sub(s, a)
                                     Value = a.Start
                                     drop.Close()
                                   End Sub
      AddHandler drop.Closed, Sub(s, a) drop.Dispose()
      drop.Show(Me, New Point(0, Height))
    End Sub
  End Class
End Namespace
