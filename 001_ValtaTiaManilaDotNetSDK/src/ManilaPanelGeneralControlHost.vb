' Lets any existing Windows Forms control sit in a KListControl list as a row. HostedControl
' supplies the control, and Parent adds it to the list's Controls once. Render shifts the control
' by the row's origin, using the control's own location at the first Render as its offset within
' the row. Nothing is painted with the Graphics, and the other IKListItem members only store
' values.
Imports System.Windows.Forms, System.Drawing, System.ComponentModel

Public Class ManilaPanelGeneralControlHost
    Implements KListControl.IKListItem
    Implements IDisposable

    ' declare variable
    Dim Rect As Rectangle
    Dim Par As KListControl.KListControl
    ''' <summary>
    ''' Must be set through HostedControl before Parent first gets a non-null list, since Parent is
    ''' the only place the control is added.
    ''' </summary>
    Dim Ctrl As Control
    ''' <summary>
    ''' Set after the first add, so later Parent assignments do not add the control again.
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
                value.Controls.Add(Ctrl)
                alr = True
            End If
        End Set
    End Property

    ' Expose
    Public Property HostedControl() As Control
        Get
            Return Ctrl
        End Get
        Set(ByVal value As Control)
            Ctrl = value
        End Set
    End Property


    ''' <summary>
    ''' Integer.MaxValue in both coordinates marks the offset as not yet captured.
    ''' </summary>
    Dim originallocation As New Point(Integer.MaxValue, Integer.MaxValue)
    Public Sub Render(ByVal g As Graphics, ByVal bounds As System.Drawing.Rectangle, ByVal placeControl As Boolean) Implements KListControl.IKListItem.Render
        ' The first Render with a control records its current Location as the offset inside the
        ' row; replacing HostedControl later keeps the old offset.
        If originallocation.X = Integer.MaxValue And originallocation.Y = Integer.MaxValue AndAlso Not Ctrl Is Nothing Then
            originallocation = Ctrl.Location
        End If

        If Not Ctrl Is Nothing Then
            ' The control is repositioned only when placeControl is True.
            If placeControl = True Then
                ' Row origin plus offset: a control at (10, 5) in a row at (0, 200) is placed at
                ' (10, 205).
                Ctrl.Location = New Point(bounds.X + originallocation.X, bounds.Y + originallocation.Y)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selected, Text, Value, XIndex and YIndex are plain storage for the list.
    ''' </summary>
    Dim Sel As Boolean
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

#Region " IDisposable Support "
    ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
