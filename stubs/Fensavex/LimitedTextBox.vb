' Stands in for the maker's library (Fensavex): a text box that takes only the characters of its
' text type, keeps numbers within MinValue..MaxValue and shows negative numbers in MinusColor.
Imports System.Globalization

Namespace Fensavex.Controls

  Public Class LimitedTextBox
    Inherits TextBox

    Public Enum TextType
      ''' <summary>Digits, the characters of ManualPattern and "-" (codes, telephone numbers).</summary>
      Number = 0
      [Integer] = 1
      INTEGER_ONLY = 1
      整数 = 1
      ''' <summary>Numbers with sign, decimal point and thousands separators.</summary>
      Numeric = 2
      NumericText = 2
      AlphaNumeric = 3
      MANUAL_PATTERN = 4
    End Enum

    Private plainColor As Color = SystemColors.WindowText

    Public Property InputTextType As TextType = TextType.Number
    Public Property ManualPattern As String = ""
    Public Property MaxValue As Double = 0
    Public Property MinValue As Double = 0
    Public Property MinusColor As Color = SystemColors.WindowText

    Private ReadOnly Property IsValueType As Boolean
      Get
        Return InputTextType = TextType.Integer OrElse InputTextType = TextType.Numeric
      End Get
    End Property

    Private Function Allowed(ByVal c As Char) As Boolean
      Dim sign = c = "-"c AndAlso MinValue < 0
      Select Case InputTextType
        Case TextType.Number : Return Char.IsDigit(c) OrElse sign OrElse (ManualPattern & "").Contains(c)
        Case TextType.Integer : Return Char.IsDigit(c) OrElse sign
        Case TextType.Numeric : Return Char.IsDigit(c) OrElse sign OrElse c = "."c OrElse c = ","c
        Case TextType.AlphaNumeric : Return c < ChrW(128) AndAlso Char.IsLetterOrDigit(c)
        Case Else : Return (ManualPattern & "").Contains(c)
      End Select
    End Function

    Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
      If Not Char.IsControl(e.KeyChar) AndAlso Not Allowed(e.KeyChar) Then e.Handled = True
      MyBase.OnKeyPress(e)
    End Sub

    Private Function NumberValue(ByRef v As Double) As Boolean
      Return Double.TryParse(Text.Replace(",", ""), NumberStyles.Float, CultureInfo.InvariantCulture, v)
    End Function

    ''' <summary>Pasted text keeps only the allowed characters; negative numbers take MinusColor.</summary>
    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
      Dim kept = New String(Text.Where(AddressOf Allowed).ToArray())
      If kept <> Text Then Text = kept : Return
      Dim v As Double
      If ForeColor <> MinusColor Then plainColor = ForeColor
      ForeColor = If(IsValueType AndAlso NumberValue(v) AndAlso v < 0, MinusColor, plainColor)
      MyBase.OnTextChanged(e)
    End Sub

    ''' <summary>On leaving, a number out of range is set to the nearest bound.</summary>
    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
      Dim v As Double
      If IsValueType AndAlso MaxValue > MinValue AndAlso NumberValue(v) Then
        If v > MaxValue Then Text = MaxValue.ToString(CultureInfo.InvariantCulture)
        If v < MinValue Then Text = MinValue.ToString(CultureInfo.InvariantCulture)
      End If
      MyBase.OnLeave(e)
    End Sub
  End Class
End Namespace
