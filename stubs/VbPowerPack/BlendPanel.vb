' Stand-in for the VbPowerPack gradient types (BlendStyle, BlendFill, BlendPanel), which can't be
' had here. Only what the program's designers use: a panel painted with a two-colour blend.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace VbPowerPack

    ''' <summary>Direction of a blend. Values the designers write as CType(n, BlendStyle) that have
    ''' no name here (3) are painted diagonally.</summary>
    Public Enum BlendStyle
        Solid = 0
        Horizontal = 1
        Vertical = 2
        LeftToRight = 4
        ToBottom = 5
        GradientHorizontal = 6
    End Enum

    ''' <summary>A blend from a start colour to a finish colour in a direction.</summary>
    Public Class BlendFill
        Private Style As BlendStyle
        Private StartColor As Color
        Private FinishColor As Color

        Public Sub New(ByVal style As BlendStyle, ByVal startColor As Color, ByVal finishColor As Color)
            Me.Style = style
            Me.StartColor = startColor
            Me.FinishColor = finishColor
        End Sub

        ''' <summary>A brush that fills rect with this blend; the caller disposes it.</summary>
        Public Function CreateBrush(ByVal rect As Rectangle) As Brush
            If Style = BlendStyle.Solid OrElse rect.Width <= 0 OrElse rect.Height <= 0 Then
                Return New SolidBrush(StartColor)
            End If
            Dim angle As Single
            Select Case Style
                Case BlendStyle.Horizontal, BlendStyle.LeftToRight, BlendStyle.GradientHorizontal
                    angle = 0
                Case BlendStyle.Vertical, BlendStyle.ToBottom
                    angle = 90
                Case Else
                    angle = 45
            End Select
            Return New LinearGradientBrush(rect, StartColor, FinishColor, angle)
        End Function
    End Class

    ''' <summary>A panel whose background is painted with its Blend.</summary>
    Public Class BlendPanel
        Inherits Panel

        Private mBlend As BlendFill

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Public Property Blend As BlendFill
            Get
                Return mBlend
            End Get
            Set(ByVal value As BlendFill)
                mBlend = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If mBlend Is Nothing Then
                MyBase.OnPaintBackground(e)
                Return
            End If
            Using b As Brush = mBlend.CreateBrush(ClientRectangle)
                e.Graphics.FillRectangle(b, ClientRectangle)
            End Using
        End Sub
    End Class

End Namespace
