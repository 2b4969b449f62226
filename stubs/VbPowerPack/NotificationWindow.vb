' Stand-in for the VbPowerPack notification window, which can't be had here. Only what the
' program uses: Notify(text) shows a small borderless window with the text for DefaultTimeout
' milliseconds and returns it (the caller places it). Disposing the component does not stop
' later Notify calls.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace VbPowerPack

    Public Enum NotificationShowStyle
        Immediately = 0
        FadeInFadeOut = 1
    End Enum

    Public Class NotificationWindow
        Inherits Component

        Public Property Blend As BlendFill
        Public Property BottomImage As Image
        Public Property CloseButton As Boolean = True
        Public Property CornerImage As Image
        Public Property DefaultText As String
        Public Property DefaultTimeout As Integer = 3000
        Public Property Font As Font = Control.DefaultFont
        Public Property ForeColor As Color = SystemColors.ControlText
        Public Property RightToLeft As RightToLeft = RightToLeft.No
        Public Property ShowStyle As NotificationShowStyle

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Function Notify(ByVal text As String) As Form
            Dim f As New NotificationForm(Me, If(text, DefaultText))
            f.Show()
            Return f
        End Function

        ''' <summary>The window Notify shows; it hides itself after the timeout, and its close
        ''' button (top right) closes it.</summary>
        Private Class NotificationForm
            Inherits Form

            Private ReadOnly mOwner As NotificationWindow
            Private ReadOnly mText As String
            Private WithEvents mTimer As New Timer

            Public Sub New(ByVal owner As NotificationWindow, ByVal text As String)
                mOwner = owner
                mText = text
                FormBorderStyle = FormBorderStyle.None
                ShowInTaskbar = False
                TopMost = True
                StartPosition = FormStartPosition.Manual
                Size = New Size(200, 80)
                Dim wa As Rectangle = Screen.PrimaryScreen.WorkingArea
                Location = New Point(wa.Right - Width - 10, wa.Bottom - Height - 10)
                Font = owner.Font
                ForeColor = owner.ForeColor
                RightToLeft = owner.RightToLeft
                BackColor = SystemColors.Info
                SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
                If owner.DefaultTimeout > 0 Then
                    mTimer.Interval = owner.DefaultTimeout
                    mTimer.Start()
                End If
            End Sub

            Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
                Get
                    Return True
                End Get
            End Property

            Private ReadOnly Property CloseBounds As Rectangle
                Get
                    Return New Rectangle(ClientSize.Width - 16, 2, 14, 14)
                End Get
            End Property

            Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
                Dim r As Rectangle = ClientRectangle
                If mOwner.Blend IsNot Nothing Then
                    Using b As Brush = mOwner.Blend.CreateBrush(r)
                        e.Graphics.FillRectangle(b, r)
                    End Using
                End If
                e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, r.Width - 1, r.Height - 1)
                Dim textTop As Integer = 18
                Dim textBottom As Integer = r.Bottom - 4
                If mOwner.CornerImage IsNot Nothing Then e.Graphics.DrawImage(mOwner.CornerImage, 2, 2)
                If mOwner.BottomImage IsNot Nothing Then
                    e.Graphics.DrawImage(mOwner.BottomImage, 0, r.Bottom - mOwner.BottomImage.Height, r.Width, mOwner.BottomImage.Height)
                    textBottom = r.Bottom - mOwner.BottomImage.Height
                End If
                If mOwner.CloseButton Then
                    Dim c As Rectangle = CloseBounds
                    e.Graphics.DrawLine(SystemPens.ControlText, c.Left + 3, c.Top + 3, c.Right - 3, c.Bottom - 3)
                    e.Graphics.DrawLine(SystemPens.ControlText, c.Right - 3, c.Top + 3, c.Left + 3, c.Bottom - 3)
                End If
                TextRenderer.DrawText(e.Graphics, mText, Font, New Rectangle(6, textTop, r.Width - 12, textBottom - textTop), ForeColor, TextFormatFlags.WordBreak Or TextFormatFlags.HorizontalCenter)
            End Sub

            Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
                MyBase.OnMouseClick(e)
                If mOwner.CloseButton AndAlso CloseBounds.Contains(e.Location) Then Close()
            End Sub

            Private Sub mTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mTimer.Tick
                mTimer.Stop()
                Hide()
            End Sub

            Protected Overrides Sub Dispose(ByVal disposing As Boolean)
                If disposing Then mTimer.Dispose()
                MyBase.Dispose(disposing)
            End Sub
        End Class
    End Class

End Namespace
