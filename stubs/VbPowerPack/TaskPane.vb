' Stand-in for the VbPowerPack task pane (TaskPane, TaskFrame and their event arguments), which
' can't be had here. Only what the program's designers and code use: a pane that stacks its
' frames vertically, each under a caption; a click on a caption expands or collapses the frame.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Windows.Forms

Namespace VbPowerPack

    Public Enum TaskFrameCornerStyle
        Square = 0
        Rounded = 1
        RoundRectangle = 2
    End Enum

    Public Class TaskPaneEventArgs
        Inherits EventArgs
        Public ReadOnly Property TaskFrame As TaskFrame

        Public Sub New(ByVal frame As TaskFrame)
            TaskFrame = frame
        End Sub
    End Class

    Public Class TaskPaneCancelEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property TaskFrame As TaskFrame

        Public Sub New(ByVal frame As TaskFrame)
            TaskFrame = frame
        End Sub
    End Class

    ''' <summary>A frame of a TaskPane: a panel whose caption (Text, Image, CaptionBlend) the pane
    ''' draws above it. A collapsed frame is hidden, its caption stays.</summary>
    Public Class TaskFrame
        Inherits Panel

        Private mExpanded As Boolean = True
        Private mImage As Image

        Public Property CaptionBlend As BlendFill = New BlendFill(BlendStyle.Horizontal, SystemColors.Window, SystemColors.ActiveCaption)
        Public Property CaptionHighlightColor As Color = SystemColors.HotTrack
        Public Property CollapseButtonVisible As Boolean = True
        Public Property ImageTransparentColor As Color = Color.Empty

        Public Property IsExpanded As Boolean
            Get
                Return mExpanded
            End Get
            Set(ByVal value As Boolean)
                mExpanded = value
                Visible = value
                If Parent IsNot Nothing Then
                    Parent.PerformLayout()
                    Parent.Invalidate()
                End If
            End Set
        End Property

        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(ByVal value As Image)
                mImage = value
                If Parent IsNot Nothing Then Parent.PerformLayout()
            End Set
        End Property

        ''' <summary>Height of the caption the pane draws above this frame.</summary>
        Friend ReadOnly Property CaptionHeight As Integer
            Get
                If mImage Is Nothing Then Return TaskPane.CaptionMinHeight
                Return Math.Max(TaskPane.CaptionMinHeight, mImage.Height)
            End Get
        End Property

        Friend ReadOnly Property CaptionBounds As Rectangle
            Get
                Return New Rectangle(Left, Top - CaptionHeight, Width, CaptionHeight)
            End Get
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub
    End Class

    ''' <summary>A scrollable pane that stacks its TaskFrames top to bottom in the order they were
    ''' added. A click on a frame's caption raises FrameExpanding (cancellable) then expands it and
    ''' raises FrameExpanded, or collapses it and raises FrameCollapsed. Setting IsExpanded from code
    ''' raises nothing.</summary>
    Public Class TaskPane
        Inherits Panel

        Friend Const CaptionMinHeight As Integer = 21
        Private Const Spacing As Integer = 12

        Private mHot As TaskFrame
        Private mLaying As Boolean

        Public ReadOnly Property TaskFrames As New List(Of TaskFrame)
        Public Property CornerStyle As TaskFrameCornerStyle

        Public Event FrameExpanding(ByVal sender As Object, ByVal e As TaskPaneCancelEventArgs)
        Public Event FrameExpanded(ByVal sender As Object, ByVal e As TaskPaneEventArgs)
        Public Event FrameCollapsed(ByVal sender As Object, ByVal e As TaskPaneEventArgs)

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
        End Sub

        Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is TaskFrame Then TaskFrames.Add(DirectCast(e.Control, TaskFrame))
        End Sub

        Protected Overrides Sub OnControlRemoved(ByVal e As ControlEventArgs)
            MyBase.OnControlRemoved(e)
            If TypeOf e.Control Is TaskFrame Then TaskFrames.Remove(DirectCast(e.Control, TaskFrame))
        End Sub

        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            If Not mLaying Then
                mLaying = True
                Try
                    Dim y As Integer = Spacing + AutoScrollPosition.Y
                    For Each f As TaskFrame In TaskFrames
                        y += f.CaptionHeight
                        f.Location = New Point(Spacing + AutoScrollPosition.X, y)
                        If f.IsExpanded Then y += f.Height
                        y += Spacing
                    Next
                Finally
                    mLaying = False
                End Try
            End If
            MyBase.OnLayout(levent)
            Invalidate()
        End Sub

        Protected Overrides Sub OnScroll(ByVal se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each f As TaskFrame In TaskFrames
                Dim r As Rectangle = f.CaptionBounds
                If r.Width <= 0 OrElse Not r.IntersectsWith(e.ClipRectangle) Then Continue For
                If f.CaptionBlend IsNot Nothing Then
                    Using b As Brush = f.CaptionBlend.CreateBrush(r)
                        e.Graphics.FillRectangle(b, r)
                    End Using
                End If
                Dim textLeft As Integer = r.Left + 4
                If f.Image IsNot Nothing Then
                    Using ia As New ImageAttributes
                        If Not f.ImageTransparentColor.IsEmpty Then ia.SetColorKey(f.ImageTransparentColor, f.ImageTransparentColor)
                        e.Graphics.DrawImage(f.Image, New Rectangle(r.Left, r.Top, f.Image.Width, f.Image.Height), 0, 0, f.Image.Width, f.Image.Height, GraphicsUnit.Pixel, ia)
                    End Using
                    textLeft = r.Left + f.Image.Width + 4
                End If
                Dim textColor As Color = If(f Is mHot, f.CaptionHighlightColor, f.ForeColor)
                Dim textRect As New Rectangle(textLeft, r.Top, r.Right - textLeft - 20, r.Height)
                TextRenderer.DrawText(e.Graphics, f.Text, f.Font, textRect, textColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
                If f.CollapseButtonVisible Then
                    ' A chevron: pointing up while expanded (a click collapses), down while collapsed.
                    Dim cx As Integer = r.Right - 11
                    Dim cy As Integer = r.Top + r.Height \ 2
                    Dim d As Integer = If(f.IsExpanded, -3, 3)
                    Using p As New Pen(textColor, 2)
                        e.Graphics.DrawLines(p, New Point() {New Point(cx - 4, cy - d), New Point(cx, cy + d), New Point(cx + 4, cy - d)})
                    End Using
                End If
            Next
        End Sub

        Private Function CaptionAt(ByVal pt As Point) As TaskFrame
            For Each f As TaskFrame In TaskFrames
                If f.CaptionBounds.Contains(pt) Then Return f
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim f As TaskFrame = CaptionAt(e.Location)
            If f IsNot mHot Then
                mHot = f
                Cursor = If(f IsNot Nothing AndAlso f.CollapseButtonVisible, Cursors.Hand, Cursors.Default)
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            If mHot IsNot Nothing Then
                mHot = Nothing
                Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button <> MouseButtons.Left Then Return
            Dim f As TaskFrame = CaptionAt(e.Location)
            If f Is Nothing OrElse Not f.CollapseButtonVisible Then Return
            If f.IsExpanded Then
                f.IsExpanded = False
                RaiseEvent FrameCollapsed(Me, New TaskPaneEventArgs(f))
            Else
                Dim ce As New TaskPaneCancelEventArgs(f)
                RaiseEvent FrameExpanding(Me, ce)
                If ce.Cancel Then Return
                f.IsExpanded = True
                RaiseEvent FrameExpanded(Me, New TaskPaneEventArgs(f))
            End If
        End Sub
    End Class

End Namespace
