' Implements a list row with an optional icon, a separator line, two lines of text and a
' ManilaCheckBox at the right edge. Render paints the icon, line and text with the Graphics it is
' given and moves the real checkbox control. The checkbox state is exposed through Checked and
' Enabled and reported as StatusChanged. Offsets for the icon and the checkbox are worked out on
' the first Render and reused. Text changes invalidate the parent so the row repaints, and the
' checkbox is disposed with the item.
Imports System.Windows.Forms, System.Drawing, System.ComponentModel

Public Class ManilaPanelCheckBoxItem
    Implements KListControl.IKListItem
    Implements IDisposable

    ' declare variable
    Dim Rect As Rectangle
    Dim Par As KListControl.KListControl
    ''' <summary>
    ''' Child control of the list, added by Parent; WithEvents lets Notify forward its
    ''' CheckStateChanged.
    ''' </summary>
    Dim WithEvents CheckBox As New ManilaCheckBox
    ''' <summary>
    ''' Guards against adding the checkbox to a list more than once; only the first non-null Parent
    ''' receives it.
    ''' </summary>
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
                value.Controls.Add(CheckBox)
                alr = True
            End If
        End Set
    End Property

    ' Expose
    Public Property [Enabled]() As Boolean
        Get
            Return CheckBox.Enabled
        End Get
        Set(ByVal value As Boolean)
            CheckBox.Enabled = value
        End Set
    End Property

    ' Calculate
    Dim diff As Integer
    ''' <summary>
    ''' Same for the icon; both offsets come from the first row's height and are reused for later
    ''' rows.
    ''' </summary>
    Dim diff2 As Integer
    Dim text1, text2 As String
    Public Sub Render(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal placeControl As Boolean) Implements KListControl.IKListItem.Render
        ' Fonts are created on each call and disposed at the end, so none is held between paints.
        Dim textfont1 As New Font("Helvetica Neue OTS", 9, FontStyle.Regular)
        Dim textfont2 As New Font("Helvetica Neue OTS", 7, FontStyle.Regular)

        If diff = Nothing Then
            ' Comparing an Integer with Nothing compares it with 0, so a cached offset of 0 is
            ' worked out again on each call. The division is floating point and rounds on
            ' assignment: a 59-pixel row and a 30-pixel checkbox give 29.5 - 15 = 14.5, stored as
            ' 14.
            diff = (bounds.Height / 2) - (CheckBox.Height / 2)
        End If

        ' With no Image no icon is drawn, but the text stays at the same x, so rows line up
        ' whether or not they have an icon.
        If Not img Is Nothing Then
            If diff2 = Nothing Then
                diff2 = (bounds.Height / 2) - (img.Height / 2)
            End If

            ' Icon x is 10 on VGA and 5 otherwise; the non-VGA offsets throughout are about half
            ' the VGA ones.
            If Common.ScreenIsVGA = True Then
                g.DrawImage(img, 10, bounds.Y + diff2)
            Else
                g.DrawImage(img, 5, bounds.Y + diff2)
            End If
        End If

        ' The separator runs across the full screen width at the row's top edge, not only across
        ' the row bounds.
        Dim y As Integer = bounds.Y

        ' Draw Line
        g.DrawLine(Pens.Black, 0, y, Common.ScreenWidth, y)

        If Common.ScreenIsVGA = True Then
            ' The 9-point main text sits 14 px below the row top and the 7-point secondary text 42
            ' px below it.
            g.DrawString(text1, textfont1, Brushes.Black, 70, y + 14)
            g.DrawString(text2, textfont2, Brushes.Black, 70, y + 42)

            ' The checkbox is a real child control, so it moves only when placeControl is True and
            ' otherwise keeps its last position. The right margin is 16 on VGA and 8 otherwise.
            If placeControl = True Then
                CheckBox.Location = New Point(Common.ScreenWidth - 16 - CheckBox.Width, bounds.Y + diff)
            End If
        Else
            g.DrawString(text1, textfont1, Brushes.Black, 35, y + 7)
            g.DrawString(text2, textfont2, Brushes.Black, 35, y + 20)

            If placeControl = True Then
                CheckBox.Location = New Point(Common.ScreenWidth - 8 - CheckBox.Width, bounds.Y + diff)
            End If
        End If
        textfont1.Dispose()
        textfont2.Dispose()
    End Sub
    Public Event StatusChanged(ByVal Checked As Boolean)
    ''' <summary>
    ''' ManilaCheckBox's CheckStateChanged supplies the Boolean, which is re-raised unchanged as
    ''' StatusChanged.
    ''' </summary>
    Public Sub Notify(ByVal Checked As Boolean) Handles CheckBox.CheckStateChanged
        RaiseEvent StatusChanged(Checked)
    End Sub

    Public Property MainText() As String
        Get
            Return text1
        End Get
        Set(ByVal value As String)
            ' Only an actual change invalidates the parent, so assigning the same text causes no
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
            ' Unlike the text properties, setting the image does not invalidate, and diff2 keeps
            ' the offset worked out from the first image drawn.
            img = value
        End Set
    End Property

    Public Property Checked() As Boolean
        Get
            ' Checked and Enabled pass straight through to the checkbox, which holds the state
            ' itself.
            Return CheckBox.Checked
        End Get
        Set(ByVal value As Boolean)
            CheckBox.Checked = value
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
            If disposing Then
                ' Only the checkbox is released, and only on an explicit Dispose; a second call
                ' does nothing because of disposedValue.
                CheckBox.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
End Class
