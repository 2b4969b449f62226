' Stand-in for the VbPowerPack image button, which can't be had here. Only what the program's
' designers use: a clickable control drawing NormalImage (keyed by TransparentColor) and its Text.
' DialogResult is kept for IButtonControl; the click handlers close their forms themselves.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Namespace VbPowerPack

    Public Enum ImageButtonSizeMode
        Normal = 0
        StretchImage = 1
    End Enum

    Public Class ImageButton
        Inherits Control
        Implements IButtonControl

        Private mImage As Image
        Private mSizeMode As ImageButtonSizeMode
        Private mTextAlign As ContentAlignment = ContentAlignment.MiddleCenter

        Public Property DialogResult As DialogResult Implements IButtonControl.DialogResult
        Public Property TransparentColor As Color = Color.Empty

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Public Property NormalImage As Image
            Get
                Return mImage
            End Get
            Set(ByVal value As Image)
                mImage = value
                Invalidate()
            End Set
        End Property

        Public Property SizeMode As ImageButtonSizeMode
            Get
                Return mSizeMode
            End Get
            Set(ByVal value As ImageButtonSizeMode)
                mSizeMode = value
                Invalidate()
            End Set
        End Property

        Public Property TextAlign As ContentAlignment
            Get
                Return mTextAlign
            End Get
            Set(ByVal value As ContentAlignment)
                mTextAlign = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mImage IsNot Nothing Then
                Dim dest As Rectangle = If(mSizeMode = ImageButtonSizeMode.StretchImage, ClientRectangle, New Rectangle(0, 0, mImage.Width, mImage.Height))
                Using ia As New ImageAttributes
                    If Not TransparentColor.IsEmpty Then ia.SetColorKey(TransparentColor, TransparentColor)
                    e.Graphics.DrawImage(mImage, dest, 0, 0, mImage.Width, mImage.Height, GraphicsUnit.Pixel, ia)
                End Using
            End If
            Dim flags As TextFormatFlags = TextFormatFlags.SingleLine
            Select Case mTextAlign
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                    flags = flags Or TextFormatFlags.Left
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    flags = flags Or TextFormatFlags.Right
                Case Else
                    flags = flags Or TextFormatFlags.HorizontalCenter
            End Select
            Select Case mTextAlign
                Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                    flags = flags Or TextFormatFlags.Top
                Case ContentAlignment.BottomLeft, ContentAlignment.BottomCenter, ContentAlignment.BottomRight
                    flags = flags Or TextFormatFlags.Bottom
                Case Else
                    flags = flags Or TextFormatFlags.VerticalCenter
            End Select
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, SystemColors.GrayText), flags)
        End Sub

        Public Sub NotifyDefault(ByVal value As Boolean) Implements IButtonControl.NotifyDefault
        End Sub

        Public Sub PerformClick() Implements IButtonControl.PerformClick
            If CanSelect Then OnClick(EventArgs.Empty)
        End Sub
    End Class

End Namespace
