Imports System.Drawing
Imports System.Windows.Forms
Imports ValtaTia.ManilaDotNetSDK
Imports Xunit

' The placeholder bitmaps are plain colours, one for each state.
Public Class ControlTests
    ''' <summary>
    ''' Each constant is an RGB value with no alpha byte, because every check masks ToArgb() with
    ''' &amp;HFFFFFF, and it must equal the single colour of the bitmap drawn for that state.
    ''' </summary>
    Const ButtonUp As Integer = &HC8C8C8, ButtonDown As Integer = &H707070
    Const SwitchOff As Integer = &H808080, SwitchOn As Integer = &HA000, SwitchPressedOff As Integer = &H60C060
    Const SwitchDisabledOff As Integer = &HD0D0D0
    Const BoxChecked As Integer = &H60C0, BoxGrayChecked As Integer = &H8090A0
    ''' <summary>
    ''' BarFull has the same value as SwitchOn, so a filled bar and a switch that is on are told
    ''' apart only by which control is snapped.
    ''' </summary>
    Const BarFull As Integer = &HA000, BarEmpty As Integer = &H404040

    Public Sub New()
        ' xUnit builds a new instance for each test, so this resets the shared Common.Resolution
        ' before every test; without it, a test run after the QVGA theory case would see QVGA
        ' sizes.
        Common.Resolution = Common.ResolutionDefinition.ForcedVGA
    End Sub

    <Fact>
    Public Sub ButtonShowsItsTextAndThePressedBitmapWhileHeldAndRaisesClick()
        ' ManilaButton stretches its bitmap over ClientRectangle and does not size itself, so the
        ' size is set here.
        Dim b As New ManilaButton With {.Size = New Size(120, 40), .ButtonText = "OK", .ForeColor = Color.Black}
        Dim clicks As Integer
        AddHandler b.Click, Sub() clicks += 1
        Dim shot As Bitmap = Snap(b)
        ' The point (10, 20) lies left of the centred "OK", so it sees only the up bitmap.
        Assert.Equal(ButtonUp, shot.GetPixel(10, 20).ToArgb() And &HFFFFFF)
        ' DarkPixels counts Right and Bottom inclusively, so this scans 41 by 21 pixels around the
        ' centre (60, 20).
        Assert.True(DarkPixels(shot, New Rectangle(40, 10, 40, 20)) > 5, "the text is drawn in the middle")

        ' Mouse calls the protected handler by reflection, and Pixel snaps again each time, so
        ' each check sees a fresh paint of the Pressed state.
        Mouse(b, "OnMouseDown", 10, 10)
        Assert.Equal(ButtonDown, Pixel(b, 10, 20))
        ' The count of one relies on this call alone raising Click, with the OnMouseUp below not
        ' raising it a second time.
        UI.Click(b)
        Mouse(b, "OnMouseUp", 10, 10)
        Assert.Equal(ButtonUp, Pixel(b, 10, 20))
        Assert.Equal(1, clicks)
    End Sub

    <Fact>
    Public Sub SwitchShowsThePressedBitmapAndTogglesOnReleaseInside()
        Dim s As New ManilaOnOffSwitch
        Dim seen As New List(Of ManilaOnOffSwitch.Status)
        AddHandler s.StatusChanged, Sub(st) seen.Add(st)
        ' In VGA a new switch already has the 90 by 59 size without Size being set.
        Assert.Equal(New Size(90, 59), s.Size)

        Mouse(s, "OnMouseDown", 10, 10)
        Assert.Equal(SwitchPressedOff, Pixel(s, 45, 30))
        ' The release at (10, 10) is inside 90 by 59, so Off turns On and StatusChanged fires
        ' once.
        Mouse(s, "OnMouseUp", 10, 10)
        Assert.Equal(ManilaOnOffSwitch.Status.On, s.CurrentStatus)
        Assert.Equal(SwitchOn, Pixel(s, 45, 30))
        Assert.Equal(ManilaOnOffSwitch.Status.On, Assert.Single(seen))
    End Sub

    <Fact>
    Public Sub SwitchReleaseOutsideCancelsThePress()
        Dim s As New ManilaOnOffSwitch
        Dim seen As Integer
        AddHandler s.StatusChanged, Sub(st) seen += 1
        Mouse(s, "OnMouseDown", 10, 10)
        ' x 200 lies beyond the width of 90, so the release cancels: the status stays Off, the off
        ' bitmap returns, and no event is raised.
        Mouse(s, "OnMouseUp", 200, 10)
        Assert.Equal(ManilaOnOffSwitch.Status.Off, s.CurrentStatus)
        Assert.Equal(SwitchOff, Pixel(s, 45, 30))
        Assert.Equal(0, seen)
    End Sub

    <Fact>
    Public Sub SwitchIgnoresPressesWhileDisabledOrTurning()
        Dim s As New ManilaOnOffSwitch
        s.Enabled = False
        Assert.Equal(SwitchDisabledOff, Pixel(s, 45, 30))
        Mouse(s, "OnMouseDown", 10, 10)
        Mouse(s, "OnMouseUp", 10, 10)
        Assert.Equal(ManilaOnOffSwitch.Status.Off, s.CurrentStatus)
        Assert.Equal(SwitchDisabledOff, Pixel(s, 45, 30))

        s.Enabled = True
        ' A switch that is turning ignores presses, so it stays TurningOn.
        s.CurrentStatus = ManilaOnOffSwitch.Status.TurningOn
        Mouse(s, "OnMouseDown", 10, 10)
        Mouse(s, "OnMouseUp", 10, 10)
        Assert.Equal(ManilaOnOffSwitch.Status.TurningOn, s.CurrentStatus)
    End Sub

    <Fact>
    Public Sub CheckBoxTogglesOnAClickAndIgnoresItWhileDisabled()
        Dim c As New ManilaCheckBox
        Dim seen As New List(Of Boolean)
        AddHandler c.CheckStateChanged, Sub(v) seen.Add(v)
        ' ManilaCheckBox acts only on OnMouseUp, so no press is needed, and (5, 5) is inside the
        ' 32 by 32 box.
        Mouse(c, "OnMouseUp", 5, 5)
        Assert.True(c.Checked)
        Assert.True(Assert.Single(seen))
        Assert.Equal(BoxChecked, Pixel(c, 16, 16))

        ' OnEnabledChanged swaps to the gray checked bitmap without changing Checked.
        c.Enabled = False
        Assert.Equal(BoxGrayChecked, Pixel(c, 16, 16))
        ' OnMouseUp returns early while the box is disabled, so there is no toggle and no second
        ' event.
        Mouse(c, "OnMouseUp", 5, 5)
        Assert.True(c.Checked)
        Assert.Equal(1, seen.Count)
    End Sub

    <Fact>
    Public Sub ProgressBarFillsInProportionToValue()
        Dim bar As New ManilaProgressBar With {.Size = New Size(200, 19)}
        ' The probes at x 50 and x 70 bracket x 60, which is 30 percent of the 200 pixels.
        bar.ValueChange = 30
        Dim shot As Bitmap = Snap(bar)
        Assert.Equal(BarFull, shot.GetPixel(50, 9).ToArgb() And &HFFFFFF)
        Assert.Equal(BarEmpty, shot.GetPixel(70, 9).ToArgb() And &HFFFFFF)
        ' From 50 to 150, the value 100 fills half.
        bar.MinimumChange = 50
        bar.MaximumChange = 150
        ' (100 - 50) / (150 - 50) is 0.5, so the fill ends near x 100, between the probes at 90
        ' and 110.
        bar.ValueChange = 100
        shot = Snap(bar)
        Assert.Equal(BarFull, shot.GetPixel(90, 9).ToArgb() And &HFFFFFF)
        Assert.Equal(BarEmpty, shot.GetPixel(110, 9).ToArgb() And &HFFFFFF)
    End Sub

    <Theory>
    <InlineData(Common.ResolutionDefinition.ForcedVGA, 90, 59, 32)>
    <InlineData(Common.ResolutionDefinition.ForcedQVGA, 45, 30, 16)>
    Public Sub ResolutionPicksTheBitmapSetAndSizes(ByVal mode As Common.ResolutionDefinition, ByVal w As Integer, ByVal h As Integer, ByVal box As Integer)
        ' This overrides the VGA mode set by the constructor, and the next test's constructor
        ' restores it.
        Common.Resolution = mode
        Dim s As New ManilaOnOffSwitch
        ' The switch rejects 10 by 10 and keeps the bitmap size for the mode.
        s.Size = New Size(10, 10)
        Assert.Equal(New Size(w, h), s.Size)
        Assert.Equal(New Size(box, box), New ManilaCheckBox().Size)
    End Sub

    <Fact>
    Public Sub AutomaticResolutionIsVgaOnlyWhenBothSidesExceed400()
        ' The expected width follows the machine's own screen: a 1920 by 1040 working area gives
        ' 32, and 320 by 240 gives 16.
        Common.Resolution = Common.ResolutionDefinition.Automatic
        Dim area As Rectangle = Screen.PrimaryScreen.WorkingArea
        Dim vga As Boolean = area.Width > 400 AndAlso area.Height > 400
        ' SetImage sizes the check box to its bitmap, so the width shows which set
        ' Common.ScreenIsVGA picked.
        Assert.Equal(If(vga, 32, 16), New ManilaCheckBox().Width)
    End Sub
End Class
