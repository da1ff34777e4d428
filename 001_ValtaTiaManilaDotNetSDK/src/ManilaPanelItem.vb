' Implements a list row with an optional icon, a separator line and two lines of text, all painted
' with the Graphics the list passes to Render. It has no child control, so placeControl is ignored
' and Parent only records the list for invalidation. MainText and SecondaryText trigger a repaint
' when they change. The icon offset is worked out on the first Render and reused. The layout
' matches ManilaPanelCheckBoxItem without the checkbox.
Imports System.Windows.Forms, System.Drawing, System.ComponentModel

Public Class ManilaPanelItem
    Implements KListControl.IKListItem
    Implements IDisposable

    ' declare variable
    Dim Rect As Rectangle
    Dim Par As KListControl.KListControl
    Private alr As Boolean
    Public Property [Bounds]() As System.Drawing.Rectangle Implements KListControl.IKListItem.Bounds
        Get
            Return Rect
        End Get
        Set(ByVal value As Rectangle)
            Rect = value
        End Set
    End Property
    Public Property [Parent]() As KListControl.KListControl Implements KListControl.IKListItem.Parent
        Get
            Return Par
        End Get
        Set(ByVal value As KListControl.KListControl)
            Par = value
            If Not value Is Nothing And alr = False Then
                alr = True
            End If
        End Set
    End Property

    ' Calculate
    Dim diff2 As Integer
    Dim text1, text2 As String
    Public Sub Render(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal placeControl As Boolean) Implements KListControl.IKListItem.Render
        If Not img Is Nothing Then
            If diff2 = Nothing Then
                ' Comparing an Integer with Nothing tests for 0, so an offset of 0 is recomputed
                ' on each call. The division is floating point and rounds on assignment: a
                ' 59-pixel row and a 32-pixel icon give 29.5 - 16 = 13.5, stored as 14.
                diff2 = (bounds.Height / 2) - (img.Height / 2)
            End If

            ' Icon x is 10 on VGA and 5 otherwise; the text x stays at 70 or 35 whether or not an
            ' icon is drawn.
            If Common.ScreenIsVGA = True Then
                g.DrawImage(img, 10, bounds.Y + diff2)
            Else
                g.DrawImage(img, 5, bounds.Y + diff2)
            End If
        End If

        Dim textfont1 As Font
        Dim textfont2 As Font

        ' Row top, where the separator line spanning the whole screen width is drawn; this local
        ' hides the y field behind YIndex.
        Dim y As Integer = bounds.Y

        ' Draw Line
        g.DrawLine(Pens.Black, 0, y, Common.ScreenWidth, y)

        ' Fonts are made on each call and disposed at the end of Render.
        textfont1 = New Font("Helvetica Neue OTS", 9, FontStyle.Regular)
        textfont2 = New Font("Helvetica Neue OTS", 7, FontStyle.Regular)

        If Common.ScreenIsVGA = True Then
            ' The 9-point main text is 14 px below the row top and the 7-point secondary text 42
            ' px below it; the other branch uses 7 and 20 for the smaller screen.
            g.DrawString(text1, textfont1, Brushes.Black, 70, y + 14)
            g.DrawString(text2, textfont2, Brushes.Black, 70, y + 42)
        Else
            g.DrawString(text1, textfont1, Brushes.Black, 35, y + 7)
            g.DrawString(text2, textfont2, Brushes.Black, 35, y + 20)
        End If
        textfont1.Dispose()
        textfont2.Dispose()
    End Sub
    Public Event StatusChanged(ByVal Status As ManilaOnOffSwitch.Status)
    Public Property MainText() As String
        Get
            Return text1
        End Get
        Set(ByVal value As String)
            ' Invalidates only on a real change, so repeated identical assignments cause no
            ' repaint.
            If Not value = text1 Then
                text1 = value
                If Not Par Is Nothing Then
                    Par.Invalidate()
                End If
            End If
        End Set
    End Property

    Public Property SecondaryText() As String
        Get
            Return text2
        End Get
        Set(ByVal value As String)
            If Not value = text2 Then
                text2 = value
                If Not Par Is Nothing Then
                    Par.Invalidate()
                End If
            End If
        End Set
    End Property

    Dim img As Image
    Public Property Image() As Image
        Get
            Return img
        End Get
        Set(ByVal value As Image)
            ' Setting the image does not invalidate; the next repaint shows it at the offset
            ' cached from the first image.
            img = value
        End Set
    End Property

    Dim Sel As Boolean
    ''' <summary>
    ''' Selected, Text, Value, XIndex and YIndex are plain storage for the list.
    ''' </summary>
    Public Property [Selected]() As Boolean Implements KListControl.IKListItem.Selected
        Get
            Return Sel
        End Get
        Set(ByVal value As Boolean)
            Sel = value
        End Set
    End Property

    Dim TXT As String
    Public Property Text() As String Implements KListControl.IKListItem.Text
        Get
            Return TXT
        End Get
        Set(ByVal value As String)
            TXT = value
        End Set
    End Property

    Dim val As Object
    Public Property Value() As Object Implements KListControl.IKListItem.Value
        Get
            Return val
        End Get
        Set(ByVal value As Object)
            val = value
        End Set
    End Property

    Dim x As Integer
    Public Property XIndex() As Integer Implements KListControl.IKListItem.XIndex
        Get
            Return x
        End Get
        Set(ByVal value As Integer)
            x = value
        End Set
    End Property

    Dim y As Integer
    Public Property YIndex() As Integer Implements KListControl.IKListItem.YIndex
        Get
            Return y
        End Get
        Set(ByVal value As Integer)
            y = value
        End Set
    End Property

    Private disposedValue As Boolean = False        ' To detect redundant calls

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
