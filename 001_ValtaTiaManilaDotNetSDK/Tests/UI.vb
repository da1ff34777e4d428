Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The controls share Common.Resolution, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Reaches a control as a user would: a press, a release or a click at a point, and what it
''' paints.
''' </summary>
Module UI
    Sub Mouse(ByVal c As Control, ByVal handler As String, ByVal x As Integer, ByVal y As Integer)
        Dim m As MethodInfo = GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic)
        m.Invoke(c, New Object() {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    Sub Click(ByVal c As Control)
        Dim m As MethodInfo = GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic)
        m.Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Function Snap(ByVal c As Control) As Bitmap
        Dim bmp As New Bitmap(c.Width, c.Height)
        c.DrawToBitmap(bmp, New Rectangle(0, 0, c.Width, c.Height))
        Return bmp
    End Function

    ' How many dark (text) pixels an area of a picture holds.
    Function DarkPixels(ByVal shot As Bitmap, ByVal area As Rectangle) As Integer
        Dim dark As Integer = 0
        For x As Integer = area.Left To area.Right
            For y As Integer = area.Top To area.Bottom
                If shot.GetPixel(x, y).R < 128 Then dark += 1
            Next
        Next
        Return dark
    End Function

    Function Pixel(ByVal c As Control, ByVal x As Integer, ByVal y As Integer) As Integer
        Return Snap(c).GetPixel(x, y).ToArgb() And &HFFFFFF
    End Function
End Module
