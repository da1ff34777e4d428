' Stand-in for the outside KListControl list library, which is not available here. It holds only
' what the Manila list rows and the library example call: the row interface, a way to add a row,
' and a paint that lays the rows out top to bottom.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Windows.Forms

Namespace KListControl

    Public Interface IKListItem
        Property Bounds() As Rectangle
        Property Parent() As KListControl
        Property Selected() As Boolean
        Property Text() As String
        Property Value() As Object
        Property XIndex() As Integer
        Property YIndex() As Integer
        Sub Render(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal placeControl As Boolean)
    End Interface

    Public Class KListControl
        Inherits Control

        Public Const ItemHeight As Integer = 60
        Private ReadOnly Items As New List(Of IKListItem)

        ' Setting Parent lets the row add its own control to this list.
        Public Sub AddItem(ByVal item As IKListItem)
            item.YIndex = Items.Count
            Items.Add(item)
            item.Parent = Me
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            For Each item As IKListItem In Items
                item.Bounds = New Rectangle(0, item.YIndex * ItemHeight, Width, ItemHeight)
                item.Render(e.Graphics, item.Bounds, True)
            Next
        End Sub
    End Class

End Namespace
