' Draws a horizontal progress bar from two bitmaps, stretching an empty image across the whole
' control and a full image over the left part in proportion to the value within the minimum to
' maximum range. Painting goes through an off-screen bitmap that OnPaint creates lazily and
' OnResize rebuilds at the new size, and the finished buffer is then copied to the screen in one
' call. The three properties repaint right away, while writing the public fields directly does
' not.
Imports System.Drawing
Imports System.Windows.Forms

Public Class ManilaProgressBar

    Public Value_ As Integer = 0
    Public Maximum_ As Integer = 100
    Public Minimum_ As Integer = 0

    Public FullIMG As System.Drawing.Bitmap = My.Resources.ImagesProgressBar.CS_PG_Full
    Public EMPTYIMG As System.Drawing.Bitmap = My.Resources.ImagesProgressBar.CS_PG_Empty

    Private Buffer As Bitmap
    Private BufferGraphics As Graphics

    ''' <summary>
    ''' Left empty so no background is painted underneath, since OnPaint copies a buffer that covers
    ''' the whole control.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Public Property MaximumChange() As Integer
        Get
            Return Maximum_
        End Get
        Set(ByVal value As Integer)
            Maximum_ = value
            ' Refresh repaints at once, so each property write shows immediately.
            Refresh()
        End Set
    End Property

    Public Property MinimumChange() As Integer
        Get
            Return Minimum_
        End Get
        Set(ByVal value As Integer)
            Minimum_ = value
            Refresh()
        End Set
    End Property

    Public Property ValueChange() As Integer
        Get
            Return Value_
        End Get
        Set(ByVal value As Integer)
            Value_ = value
            Refresh()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)

        'Voodoo
        If Buffer Is Nothing OrElse BufferGraphics Is Nothing Then
            Buffer = New Bitmap(Width, Height)
            If BufferGraphics IsNot Nothing Then
                BufferGraphics.Dispose()
            End If
            BufferGraphics = Graphics.FromImage(Buffer)
        End If

        With BufferGraphics
            .DrawImage(EMPTYIMG, ClientRectangle, New Rectangle(0, 0, EMPTYIMG.Width, EMPTYIMG.Height), GraphicsUnit.Pixel)
        End With

        ' A zero range skips the division and the fill.
        If Not Maximum_ - Minimum_ = 0 Then

            ' For example Minimum 0, Maximum 100, Value 25 on a control 200 wide gives 0.25, so
            ' the full image is stretched into the left 50 pixels.
            Dim fraction As Double = (Me.Value_ - Me.Minimum_) / (Me.Maximum_ - Me.Minimum_)
            Dim fillWidth As Integer = CInt(Me.Width * fraction)

            With BufferGraphics
                .DrawImage(FullIMG, New Rectangle(0, 0, fillWidth, Height), New Rectangle(0, 0, FullIMG.Width, FullIMG.Height), GraphicsUnit.Pixel)
            End With

        End If

        e.Graphics.DrawImage(Buffer, 0, 0)

    End Sub

    ''' <summary>
    ''' The buffer must match the control size, so the old bitmap and its Graphics are released and
    ''' both are made again at the new Width and Height.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)

        If BufferGraphics IsNot Nothing Then
            BufferGraphics.Dispose()
        End If
        If Buffer IsNot Nothing Then
            Buffer.Dispose()
        End If
        Buffer = New Bitmap(Width, Height)
        BufferGraphics = Graphics.FromImage(Buffer)

    End Sub

End Class
