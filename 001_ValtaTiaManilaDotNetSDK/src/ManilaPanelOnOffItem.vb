' Draws one row of a KListControl list, with a caption, a smaller second line, an optional icon
' and a live ManilaOnOffSwitch child control on the right. Painting uses the same fonts and
' separator on every layout, while the x positions and switch margin depend on Common.ScreenIsVGA.
' Assigning Parent adds the switch to that control's Controls the first time, and Render then
' positions it whenever placeControl is set. Status changes on the switch are re-raised through
' this item's StatusChanged event, so callers subscribe to the item rather than to the switch.
Imports System.Drawing.Drawing2D
Imports KListControl
Imports System.Windows.Forms
Imports System.Drawing

'TreeView Panel Item
Public Class ManilaPanelOnOffItem
    Implements IKListItem, IDisposable

    Private Rect As Rectangle
    Private Par As KListControl.KListControl

    ' Properties 
    Property Bounds() As Rectangle Implements IKListItem.Bounds
        Get
            Return Rect
        End Get
        Set(ByVal Value As Rectangle)
            Rect = Value
        End Set
    End Property
    Public Property Enabled() As Boolean
        Get
            Return Switch.Enabled
        End Get
        Set(ByVal value As Boolean)
            Switch.Enabled = value
        End Set
    End Property
    Property Parent() As KListControl.KListControl Implements IKListItem.Parent
        Get
            Return Par
        End Get
        Set(ByVal Value As KListControl.KListControl)
            Par = Value

            ' The alr flag makes this add happen once, so assigning Parent again never adds the
            ' switch a second time.
            If Not Value Is Nothing And alr = False Then
                Value.Controls.Add(Switch)
                alr = True
            End If

        End Set
    End Property
    Private WithEvents Switch As New ManilaOnOffSwitch
    Private alr As Boolean

    Private diff As Integer
    Private diff2 As Integer

    Public Sub Render(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal placeControl As Boolean) Implements IKListItem.Render

        ' An Integer compared with Nothing means zero, so the vertical offset is computed from the
        ' first bounds seen and reused, for example Height 60 and switch 30 give 30 - 15 = 15; if
        ' it works out to 0 it is simply recomputed on each call.
        If diff = Nothing Then
            diff = (bounds.Height / 2) - (Switch.Height / 2)
        End If

        If Not img Is Nothing Then
            ' Cached the same way as diff, from the height of the image present on the first
            ' render that has one.
            If diff2 = Nothing Then
                diff2 = (bounds.Height / 2) - (img.Height / 2)
            End If
            If Common.ScreenIsVGA Then
                g.DrawImage(img, 10, bounds.Y + diff2)
            Else
                g.DrawImage(img, 5, bounds.Y + diff2)
            End If
        End If

        Dim Y As Integer = bounds.Y

        g.DrawLine(Pens.Black, 0, Y, Common.ScreenWidth, Y)

        ' Both fonts are created on each call and disposed at the end of Render.
        Dim f1 As New Font("Helvetica Neue OTS", 9, FontStyle.Regular)

        Dim f2 As New Font("Helvetica Neue OTS", 7, FontStyle.Regular)

        If Common.ScreenIsVGA Then

            g.DrawString(text1, f1, Brushes.Black, 70, Y + 14)
            g.DrawString(text2, f2, Brushes.Black, 70, Y + 42)

            ' The switch is a real child control, so it is moved only when placeControl is set.
            ' Otherwise it stays where it was last placed.
            If placeControl Then
                Switch.Location = New Point(Common.ScreenWidth - 16 - Switch.Width, bounds.Y + diff)
            End If

        Else

            g.DrawString(text1, f1, Brushes.Black, 35, Y + 7)
            g.DrawString(text2, f2, Brushes.Black, 35, Y + 20)

            If placeControl Then
                Switch.Location = New Point(Common.ScreenWidth - 8 - Switch.Width, bounds.Y + diff)
            End If

        End If
        f1.Dispose()
        f2.Dispose()

    End Sub
    ' Events and delegates

    Public Event StatusChanged(ByVal Status As ManilaOnOffSwitch.Status)
    ''' <summary>
    ''' Bound through WithEvents, so every status change of the switch surfaces as this item's
    ''' StatusChanged with the same status value.
    ''' </summary>
    Public Sub Notify(ByVal Stat As ManilaOnOffSwitch.Status) Handles Switch.StatusChanged
        RaiseEvent StatusChanged(Stat)
    End Sub


    Private text1 As String
    Property MainText As String
        Get
            Return text1
        End Get
        Set(ByVal value As String)
            ' Only a real change repaints, because the parent is invalidated just when the text
            ' differs and a parent exists.
            If value <> text1 Then
                text1 = value
                If Parent IsNot Nothing Then Parent.Invalidate()
            End If
        End Set
    End Property

    Private text2 As String
    Property SecondaryText As String
        Get
            Return text2
        End Get
        Set(ByVal value As String)
            If value <> text2 Then
                text2 = value
                If Parent IsNot Nothing Then Parent.Invalidate()
            End If
        End Set
    End Property

    Private img As Image
    Property Image As Image
        Get
            Return img
        End Get
        Set(ByVal value As Image)
            img = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes go straight to the switch, so the item keeps no copy of the status.
    ''' </summary>
    Property SwitchStatus As ManilaOnOffSwitch.Status
        Get
            Return Switch.CurrentStatus
        End Get
        Set(ByVal value As ManilaOnOffSwitch.Status)
            Switch.CurrentStatus = value
        End Set
    End Property

    Private Sel As Boolean
    Property Selected() As Boolean Implements IKListItem.Selected
        Get
            Return Sel
        End Get
        Set(ByVal Value As Boolean)
            Sel = Value
        End Set
    End Property
    Private TXT As String
    Property Text() As String Implements IKListItem.Text
        Get
            Return TXT
        End Get
        Set(ByVal Value As String)
            TXT = Value
        End Set
    End Property
    Private val As Object
    Property Value() As Object Implements IKListItem.Value
        Get
            Return val
        End Get
        Set(ByVal Value As Object)
            val = Value
        End Set
    End Property
    Private x, y As Integer
    Property XIndex() As Integer Implements IKListItem.XIndex
        Get
            Return x
        End Get
        Set(ByVal Value As Integer)
            x = Value
        End Set
    End Property
    Property YIndex() As Integer Implements IKListItem.YIndex
        Get
            Return y
        End Get
        Set(ByVal Value As Integer)
            y = Value
        End Set
    End Property

    ' IDisposable
    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The switch is released only on an explicit Dispose call, and the flag is set after this
        ' check, so repeated calls leave the switch alone.
        If Not Me.disposedValue Then
            If disposing Then
                Switch.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
