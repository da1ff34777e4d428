' Wraps a ManilaButton as a row of a KListControl list, so the list can lay it out and scroll it
' like any other item. Parent adds the button to the first non-null list's Controls once. Render
' centres the button in the row bounds it is given, and the button's Click is re-raised as
' OnClick. The remaining IKListItem members only store values for the list.
Imports System.Windows.Forms, System.Drawing, System.ComponentModel

Public Class ManilaPanelButtonItem
    Implements KListControl.IKListItem
    Implements IDisposable

    ' declare variable
    Dim Rect As Rectangle
    Dim Par As KListControl.KListControl
    ''' <summary>
    ''' A real child control of the list, not painted through g; WithEvents lets Notify handle its
    ''' Click.
    ''' </summary>
    WithEvents Btn As New ManilaButton

    ''' <summary>
    ''' Set once the button has been added to a list, so repeated Parent assignments do not add it
    ''' again and a later parent never receives it.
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
                value.Controls.Add(Btn)
                alr = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Offset of the button inside its row; Point.Empty marks it as not yet computed.
    ''' </summary>
    Private Pos As New Point
    Public Property ButtonSize() As Size
        Get
            Return Btn.Size
        End Get
        Set(ByVal value As Size)
            ' Clearing Pos makes the next Render recentre the button for its new size, and
            ' invalidating the parent asks for a repaint.
            If Not Btn.Size = value Then
                Btn.Size = value
                Pos = Point.Empty
                If Not Par Is Nothing Then
                    Par.Invalidate()
                End If
            End If
        End Set
    End Property
    Public Property ForeColor() As Color
        Get
            Return Btn.ForeColor
        End Get
        Set(ByVal value As Color)
            Btn.ForeColor = value
        End Set
    End Property
    Public Property TextSize() As Single
        Get
            Return Btn.Font.Size
        End Get
        Set(ByVal value As Single)
            ' Each set replaces the button font with a regular Tahoma of the given size; the
            ' getter reads the size back from that font.
            Btn.Font = New Font("Tahoma", value, FontStyle.Regular)
        End Set
    End Property
    Public Property ButtonText() As String
        Get
            Return Btn.ButtonText
        End Get
        Set(ByVal value As String)
            Btn.ButtonText = value
        End Set
    End Property
    Public Sub Render(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal placeControl As Boolean) Implements KListControl.IKListItem.Render
        ' An empty Pos (ButtonSize resets it) is worked out here, centring the button in the row.
        If Pos = Point.Empty Then
            ' Integer division does the centring: a 480x80 row and a 200x40 button give Pos (140,
            ' 20). Pos is kept across rows, so rows of other heights reuse this offset until
            ' ButtonSize changes.
            Pos = New Point((bounds.Width - Btn.Width) \ 2, (bounds.Height - Btn.Height) \ 2)
        End If

        ' The button is a real child control, so it moves only when placeControl is True.
        If placeControl = True Then
            Btn.Location = New Point(bounds.X + Pos.X, bounds.Y + Pos.Y)
        End If
    End Sub
    Public Event OnClick()
    ''' <summary>
    ''' Re-raises the button's Click with no arguments, so listeners never see the ManilaButton
    ''' itself.
    ''' </summary>
    Public Sub Notify() Handles Btn.Click
        RaiseEvent OnClick()
    End Sub

    Private Sel As Boolean
    ''' <summary>
    ''' Selected, Text, Value, XIndex and YIndex are plain storage for the list; this item never
    ''' reads them.
    ''' </summary>
    Public Property [Selected]() As Boolean Implements KListControl.IKListItem.Selected
        Get
            Return Sel
        End Get
        Set(ByVal value As Boolean)
            Sel = value
        End Set
    End Property

    Private TXT As String
    Public Property Text() As String Implements KListControl.IKListItem.Text
        Get
            Return TXT
        End Get
        Set(ByVal value As String)
            TXT = value
        End Set
    End Property

    Private val As Object
    Public Property Value() As Object Implements KListControl.IKListItem.Value
        Get
            Return val
        End Get
        Set(ByVal value As Object)
            val = value
        End Set
    End Property

    Private x As Integer
    Public Property XIndex() As Integer Implements KListControl.IKListItem.XIndex
        Get
            Return x
        End Get
        Set(ByVal value As Integer)
            x = value
        End Set
    End Property

    Private y As Integer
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
