Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Check box drawn from resource bitmaps, sized to its bitmap. Common.ScreenIsVGA picks the bitmap
''' set each time an image is chosen.
''' </summary>
Public Class ManilaCheckBox
    Inherits Control
    Dim Image As Image
    Dim chk As Boolean

    Public Sub New()
        MyBase.New()
        SetImage()
    End Sub

    Public Event CheckStateChanged(ByVal Checked As Boolean)
    Public Property Checked() As Boolean
        Get
            Return chk
        End Get
        Set(ByVal value As Boolean)
            If value <> chk Then
                chk = value
                SetImage()
                RaiseEvent CheckStateChanged(value)
            End If
        End Set
    End Property

    ' enabling or disabling swaps to or from the gray bitmaps
    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        MyBase.OnEnabledChanged(e)
        SetImage()
    End Sub

    Private Sub SetImage()
        If Common.ScreenIsVGA Then
            If Me.Enabled = True Then
                Image = If(chk, My.Resources.ImagesCheckBox.CS_Chked, My.Resources.ImagesCheckBox.CS_UnChked)
            Else
                Image = If(chk, My.Resources.ImagesCheckBox.CS_GrayChked, My.Resources.ImagesCheckBox.CS_GrayUnChked)
            End If
        Else
            If Me.Enabled = True Then
                Image = If(chk, My.Resources.ImagesCheckBox.CS_Chked_qvga, My.Resources.ImagesCheckBox.CS_UnChked_qvga)
            Else
                Image = If(chk, My.Resources.ImagesCheckBox.CS_GrayChked_qvga, My.Resources.ImagesCheckBox.CS_GrayUnChked_qvga)
            End If
        End If
        Me.Size = Image.Size
        Me.Invalidate()
    End Sub

    ' paint surface
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.DrawImage(Image, 0, 0)
    End Sub

    ' a click released inside the client area toggles Checked
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If Me.Enabled = False Then
            Exit Sub
        End If
        If Me.ClientRectangle.Contains(e.X, e.Y) Then
            Me.Checked = Not Me.Checked
        End If
    End Sub
End Class
