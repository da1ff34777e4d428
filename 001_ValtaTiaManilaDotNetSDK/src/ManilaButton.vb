Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Push button drawn from resource bitmaps, with ButtonText centred over them. It raises the
''' Control's own Click.
''' </summary>
Public Class ManilaButton
    Inherits Control
    Dim Pressed As Boolean
    Dim Txt As String

    Public Property ButtonText() As String
        Get
            Return Txt
        End Get
        Set(ByVal value As String)
            Txt = value
            Me.Invalidate()
        End Set
    End Property

    ' paint surface
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Pressed Then
            e.Graphics.DrawImage(My.Resources.ImagesButton.ses_btn_retry_down, Me.ClientRectangle)
        Else
            e.Graphics.DrawImage(My.Resources.ImagesButton.ses_btn_retry_nor, Me.ClientRectangle)
        End If
        Using format As New StringFormat(), brush As New SolidBrush(Me.ForeColor)
            format.Alignment = StringAlignment.Center
            format.LineAlignment = StringAlignment.Center
            e.Graphics.DrawString(Txt, Me.Font, brush, Me.ClientRectangle, format)
        End Using
    End Sub

    ' the pressed bitmap shows while the button is held
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Pressed = True
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        Pressed = False
        Me.Invalidate()
    End Sub
End Class
