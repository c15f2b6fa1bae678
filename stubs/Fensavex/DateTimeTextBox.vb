' Stands in for the maker's library (Fensavex): a text box for a date in the format MaskedFormat.
Imports System.Globalization

Namespace Fensavex.Controls

  ''' <summary>Date entry: IsDate says whether Text is a date; ValueChanged fires when the date changes.</summary>
  Public Class DateTimeTextBox
    Inherits TextBox

    Private lastValue As Date?

    Public Event ValueChanged As EventHandler

    Public Property MaskedFormat As String = "yyyy/MM/dd"

    Public ReadOnly Property IsDate As Boolean
      Get
        Return ParseText(Text, MaskedFormat, CultureInfo.CurrentCulture).HasValue
      End Get
    End Property

    ''' <summary>Reads text in the given format, else as the culture reads dates.</summary>
    Friend Shared Function ParseText(ByVal s As String, ByVal format As String, ByVal culture As CultureInfo) As Date?
      Dim d As Date
      If Date.TryParseExact(s, format, culture, DateTimeStyles.AllowWhiteSpaces, d) OrElse Date.TryParse(s, culture, DateTimeStyles.AllowWhiteSpaces, d) Then Return d
      Return Nothing
    End Function

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
      If Not Char.IsControl(e.KeyChar) AndAlso Char.IsLetter(e.KeyChar) AndAlso Not MaskedFormat.Contains(e.KeyChar) Then e.Handled = True
      MyBase.OnKeyPress(e)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
      MyBase.OnTextChanged(e)
      Dim v = ParseText(Text, MaskedFormat, CultureInfo.CurrentCulture)
      If Not Nullable.Equals(v, lastValue) Then lastValue = v : RaiseEvent ValueChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>On leaving, a date is written again in MaskedFormat.</summary>
    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
      If lastValue.HasValue Then Text = lastValue.Value.ToString(MaskedFormat)
      MyBase.OnLeave(e)
    End Sub
  End Class
End Namespace
