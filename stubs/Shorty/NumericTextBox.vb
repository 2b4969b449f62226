' Stand-in for Shorty's NumericTextBox, which can't be had here. Only what the program's
' designers use: a TextBox for amounts that takes digits, one decimal separator (when a scale is
' set) and a leading minus (when AllowNegative), at most NumericPrecision digits, and shows its
' value with NumericScaleOnFocus decimals while focused and NumericScaleOnLostFocus decimals after.
' The text uses the current culture, as the forms read it back with CDbl.
Imports System.Globalization
Imports System.Windows.Forms

Namespace Shorty.Windows.Forms

    Public Class NumericTextBox
        Inherits TextBox

        Public Property AllowNegative As Boolean = True
        Public Property NumericPrecision As Integer = 18
        Public Property NumericScaleOnFocus As Integer = 2
        Public Property NumericScaleOnLostFocus As Integer = 2
        Public Property ZeroIsValid As Boolean = True

        ''' <summary>The value of the text; 0 when the text is empty or no number.</summary>
        Public Property NumericValue As Decimal
            Get
                Dim d As Decimal
                If Decimal.TryParse(Text, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then Return d
                Return 0D
            End Get
            Set(ByVal value As Decimal)
                Text = Format(value, If(Focused, NumericScaleOnFocus, NumericScaleOnLostFocus))
            End Set
        End Property

        Private Function Format(ByVal value As Decimal, ByVal scale As Integer) As String
            If Not AllowNegative Then value = Math.Abs(value)
            If value = 0D AndAlso Not ZeroIsValid Then Return ""
            Return Math.Round(value, Math.Max(scale, 0), MidpointRounding.AwayFromZero).ToString("F" & Math.Max(scale, 0), CultureInfo.CurrentCulture)
        End Function

        ''' <summary>Rewrites the text with the given number of decimals, if it holds a number.</summary>
        Private Sub Reformat(ByVal scale As Integer)
            Dim d As Decimal
            If Text = "" OrElse Decimal.TryParse(Text, NumberStyles.Number, CultureInfo.CurrentCulture, d) Then
                Text = Format(d, scale)
            End If
        End Sub

        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            Reformat(NumericScaleOnFocus)
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Reformat(NumericScaleOnLostFocus)
            MyBase.OnLeave(e)
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            Dim sep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            ' The text as it would be with the selection replaced by the typed key.
            Dim rest As String = Text.Remove(SelectionStart, SelectionLength)
            Dim at As Integer = SelectionStart
            If Char.IsDigit(e.KeyChar) Then
                Dim digits As Integer = 0
                For Each c As Char In rest
                    If Char.IsDigit(c) Then digits += 1
                Next
                Dim sepAt As Integer = rest.IndexOf(sep)
                Dim tooManyDecimals As Boolean = sepAt >= 0 AndAlso at > sepAt AndAlso rest.Length - sepAt - sep.Length >= NumericScaleOnFocus
                e.Handled = digits >= NumericPrecision OrElse tooManyDecimals OrElse (rest.StartsWith("-") AndAlso at = 0)
            ElseIf e.KeyChar.ToString = sep Then
                e.Handled = NumericScaleOnFocus <= 0 OrElse rest.Contains(sep) OrElse (rest.StartsWith("-") AndAlso at = 0)
            ElseIf e.KeyChar = "-"c Then
                e.Handled = Not AllowNegative OrElse at <> 0 OrElse rest.StartsWith("-")
            Else
                e.Handled = True
            End If
        End Sub
    End Class

End Namespace
