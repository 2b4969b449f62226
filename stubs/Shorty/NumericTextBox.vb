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

        ' While focused the text keeps NumericScaleOnFocus decimals: digits typed in the whole part
        ' go in there (a selection reaching the decimals sets them to zeros), the separator key moves
        ' the caret to the decimals, and digits typed there overwrite them one by one.
        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) Then Return
            Dim sep As String = CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
            Dim at As Integer = SelectionStart
            Dim selEnd As Integer = at + SelectionLength
            ' The text as it would be with the selection removed.
            Dim rest As String = Text.Remove(at, SelectionLength)
            If e.KeyChar = "-"c Then
                e.Handled = Not AllowNegative OrElse at <> 0 OrElse rest.StartsWith("-")
                Return
            End If
            e.Handled = True
            If Not Char.IsDigit(e.KeyChar) AndAlso (e.KeyChar.ToString <> sep OrElse NumericScaleOnFocus <= 0) Then Return
            If NumericScaleOnFocus <= 0 Then
                ' Whole numbers: the digit goes in as typed, within the precision.
                e.Handled = rest.Count(Function(c) Char.IsDigit(c)) >= NumericPrecision OrElse (rest.StartsWith("-") AndAlso at = 0)
                Return
            End If
            Dim sepAt As Integer = Text.IndexOf(sep)
            Dim whole As String = If(sepAt < 0, Text, Text.Substring(0, sepAt))
            Dim decimals As String = If(sepAt < 0, "", Text.Substring(sepAt + sep.Length))
            decimals = decimals.PadRight(NumericScaleOnFocus, "0"c).Substring(0, NumericScaleOnFocus)
            If sepAt < 0 Then sepAt = whole.Length
            Dim sign As String = If(whole.StartsWith("-"), "-", "")
            Dim digits As String = whole.Substring(sign.Length)
            If e.KeyChar.ToString = sep Then
                If digits = "" Then digits = "0"
                Text = sign & digits & sep & decimals
                SelectionStart = sign.Length + digits.Length + sep.Length
            ElseIf at <= sepAt Then
                Dim i As Integer = at - sign.Length
                If i < 0 Then Return
                Dim j As Integer = Math.Min(selEnd, whole.Length) - sign.Length
                If selEnd > sepAt Then decimals = New String("0"c, NumericScaleOnFocus)
                ' A zero whole part is replaced by the digits typed.
                If digits = "0" Then i = 0 : j = 1
                digits = digits.Substring(0, i) & e.KeyChar & digits.Substring(j)
                i += 1
                Do While digits.Length > 1 AndAlso digits(0) = "0"c
                    digits = digits.Substring(1) : i = Math.Max(i - 1, 0)
                Loop
                If digits.Length + NumericScaleOnFocus > NumericPrecision Then Return
                Text = sign & digits & sep & decimals
                SelectionStart = sign.Length + i
            Else
                Dim p As Integer = at - sepAt - sep.Length
                If p >= NumericScaleOnFocus Then Return
                Text = whole & sep & decimals.Substring(0, p) & e.KeyChar & decimals.Substring(p + 1)
                SelectionStart = at + 1
            End If
        End Sub
    End Class

End Namespace
