Imports System.Drawing
Imports System.Windows.Forms
Imports ValtaTia.ManilaDotNetSDK
Imports Xunit

' Each row goes into a KListControl as the example puts it there; painting the list lays the rows
' out 60 high and places their controls.
Public Class ListRowTests
    ''' <summary>
    ''' KListControl renders rows with its own width of 480, but the switch and check-box rows place
    ''' their controls against ScreenWidth, as the expected bounds below show.
    ''' </summary>
    ReadOnly List As New KListControl.KListControl With {.Size = New Size(480, 180), .BackColor = Color.White}
    ReadOnly ScreenWidth As Integer = Screen.PrimaryScreen.WorkingArea.Width

    Public Sub New()
        Common.Resolution = Common.ResolutionDefinition.ForcedVGA
    End Sub

    ' A plain first row, so that the row under test starts at y 60.
    Private Sub AddSecond(ByVal item As KListControl.IKListItem)
        List.AddItem(New ManilaPanelItem)
        List.AddItem(item)
        ' Rows add and place their controls only when rendered with placeControl True during the
        ' list's paint, so List.Controls stays empty until this snap.
        Snap(List)
    End Sub

    <Fact>
    Public Sub PanelItemDrawsItsIconAndTwoLinesOfText()
        Dim icon As New Bitmap(20, 20)
        Graphics.FromImage(icon).Clear(Color.Red)
        ' This is the only row, so it is rendered at y 0.
        List.AddItem(New ManilaPanelItem With {.Image = icon, .MainText = "Main", .SecondaryText = "Second"})
        Dim shot As Bitmap = Snap(List)
        Assert.Equal(Color.Red.ToArgb(), shot.GetPixel(15, 25).ToArgb())
        ' The main line is expected at y 14 to 28 and the second line at y 42 to 54, both starting
        ' at x 70.
        For Each line As Rectangle In {New Rectangle(70, 14, 60, 14), New Rectangle(70, 42, 60, 12)}
            Assert.True(DarkPixels(shot, line) > 5, "text at " & line.ToString())
        Next
        ' A plain panel row adds no control to the list.
        Assert.Empty(List.Controls)
    End Sub

    <Fact>
    Public Sub OnOffRowPlacesItsSwitchAndPassesStatusChangedOn()
        Dim row As New ManilaPanelOnOffItem
        Dim seen As New List(Of ManilaOnOffSwitch.Status)
        AddHandler row.StatusChanged, Sub(st) seen.Add(st)
        AddSecond(row)
        Dim s As ManilaOnOffSwitch = Assert.IsType(Of ManilaOnOffSwitch)(Assert.Single(List.Controls))
        ' On a 1024-wide working area this is x 918 (1024 - 16 - 90), and y 60 is the top of the
        ' second row.
        Assert.Equal(New Rectangle(ScreenWidth - 16 - 90, 60, 90, 59), s.Bounds)

        Mouse(s, "OnMouseDown", 10, 10)
        Mouse(s, "OnMouseUp", 10, 10)
        Assert.Equal(ManilaOnOffSwitch.Status.On, Assert.Single(seen))
        Assert.Equal(ManilaOnOffSwitch.Status.On, row.SwitchStatus)
        ' Setting Enabled on the row is passed through to its switch.
        row.Enabled = False
        Assert.False(s.Enabled)
    End Sub

    <Fact>
    Public Sub CheckBoxRowPlacesItsCheckBoxAndPassesStatusChangedOn()
        Dim row As New ManilaPanelCheckBoxItem
        Dim seen As New List(Of Boolean)
        AddHandler row.StatusChanged, Sub(v) seen.Add(v)
        AddSecond(row)
        Dim c As ManilaCheckBox = Assert.IsType(Of ManilaCheckBox)(Assert.Single(List.Controls))
        ' The offset 14 is (60 - 32) / 2, which centres the box vertically in its row.
        Assert.Equal(New Rectangle(ScreenWidth - 16 - 32, 60 + 14, 32, 32), c.Bounds)

        Mouse(c, "OnMouseUp", 5, 5)
        Assert.True(Assert.Single(seen))
        Assert.True(row.Checked)
        row.Enabled = False
        Assert.False(c.Enabled)
    End Sub

    <Fact>
    Public Sub ButtonRowCentresItsButtonAndRaisesOnClick()
        Dim row As New ManilaPanelButtonItem With {.ButtonSize = New Size(200, 30), .ButtonText = "Go", .TextSize = 12, .ForeColor = Color.Red}
        Dim clicks As Integer
        AddHandler row.OnClick, Sub() clicks += 1
        AddSecond(row)
        Dim b As ManilaButton = Assert.IsType(Of ManilaButton)(Assert.Single(List.Controls))
        ' x 140 is (480 - 200) / 2 across the list width, and 15 is (60 - 30) / 2.
        Assert.Equal(New Point(140, 60 + 15), b.Location)
        Assert.Equal("Go", b.ButtonText)
        Assert.Equal(12, b.Font.Size)
        Assert.Equal(Color.Red, b.ForeColor)

        UI.Click(b)
        Assert.Equal(1, clicks)

        ' a new size is centred again on the next paint
        row.ButtonSize = New Size(100, 30)
        Snap(List)
        Assert.Equal(New Point(190, 75), b.Location)
    End Sub

    <Fact>
    Public Sub GeneralHostKeepsItsControlAtTheFirstOffsetInTheRow()
        ' The location is an offset inside the row, so in the second row it becomes (5, 10 + 60).
        Dim bar As New ManilaProgressBar With {.Location = New Point(5, 10)}
        AddSecond(New ManilaPanelGeneralControlHost With {.HostedControl = bar})
        Assert.Same(bar, Assert.Single(List.Controls))
        Assert.Equal(New Point(5, 70), bar.Location)
        ' A second paint leaves it at (5, 70) instead of adding the row offset again.
        Snap(List)
        Assert.Equal(New Point(5, 70), bar.Location)
    End Sub
End Class
