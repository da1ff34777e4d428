' Draws a fixed-size two-state switch from bitmap resources, using the VGA or QVGA bitmap set
' depending on Common.ScreenIsVGA. StatusValue holds the logical state. SetStatusCore maps that
' state plus Enabled to a bitmap and invalidates, and OnPaint just draws the current bitmap. A
' press shows a pressed bitmap without changing the state; a release inside the control flips On
' and Off through CurrentStatus, which raises StatusChanged. The two Turning states are reached
' only by setting CurrentStatus from outside, and while the switch is in them all mouse input is
' ignored.
Imports System.Drawing
Imports System.Windows.Forms

Public Class ManilaOnOffSwitch
    Inherits Control
    ''' <summary>
    ''' Bitmap that OnPaint draws; the constructor, SetStatusCore and OnMouseDown replace it.
    ''' </summary>
    Dim Image As Image
    ' declare members
    Public Enum Status
        [On]
        [Off]
        [TurningOn]
        [TurningOff]
    End Enum
    Dim StatusValue As Status = Status.Off


    ' declare constructor
    Public Sub New()
        MyBase.New()
        ' The first bitmap matches the default Off status, so the first paint is right before any
        ' status is set.
        If Common.ScreenIsVGA Then
            Image = My.Resources.ImagesOnOffSwitch.btn_Enabled_Off
        Else
            Image = My.Resources.ImagesOnOffSwitch.btn_Enabled_Off_qvga
        End If
        ' Applies the fixed size at once, since OnResize is the only place the size is decided.
        OnResize(EventArgs.Empty)
    End Sub

    ' prevent resizing
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        ' Whatever size is requested, the control snaps back to 90x59 on VGA or 45x30 otherwise,
        ' and OnPaint draws the bitmap unscaled at 0,0.
        If Common.ScreenIsVGA Then
            Me.Size = New Size(90, 59)
        Else
            Me.Size = New Size(45, 30)
        End If
    End Sub

    ' declare event and properties
    Public Event StatusChanged(ByVal Status As Status)
    ''' <summary>
    ''' Setting stores the value, redraws and raises StatusChanged on every set, even when the value
    ''' is unchanged; OnMouseUp toggles through here, so user clicks raise the event too.
    ''' </summary>
    Public Property CurrentStatus() As Status
        Get
            Return StatusValue
        End Get
        Set(ByVal value As Status)
            StatusValue = value
            SetStatusCore(value)
            RaiseEvent StatusChanged(value)
        End Set
    End Property

    ' set status
    Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
        ' An Enabled change swaps between the enabled and disabled bitmap sets for the same stored
        ' status.
        MyBase.OnEnabledChanged(e)
        SetStatusCore(StatusValue)
    End Sub
    ''' <summary>
    ''' Chooses the bitmap from three inputs (screen mode, Enabled and Stat); a Stat outside the
    ''' four enum values leaves the bitmap as it was but still invalidates.
    ''' </summary>
    Protected Sub SetStatusCore(ByVal Stat As Status)
        If Common.ScreenIsVGA Then
            ' VGA
            If Me.Enabled = True Then
                ' if enabled
                If Stat = Status.[On] Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_enabled_on
                ElseIf Stat = Status.Off Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_Enabled_Off
                ElseIf Stat = Status.TurningOff Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_disabling
                ElseIf Stat = Status.TurningOn Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_enabling
                End If
            Else
                ' if disabled
                If Stat = Status.[On] Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_disabled_off
                ElseIf Stat = Status.Off Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_disabled_off
                ElseIf Stat = Status.TurningOff Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_disabled_off
                ElseIf Stat = Status.TurningOn Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_disabled_on
                End If
            End If
        Else
            ' QVGA
            If Me.Enabled = True Then
                ' if enabled
                If Stat = Status.[On] Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_enabled_on_qvga
                ElseIf Stat = Status.Off Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_Enabled_Off_qvga
                ElseIf Stat = Status.TurningOff Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_disabling_qvga
                ElseIf Stat = Status.TurningOn Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_enabling_qvga
                End If
            Else
                ' if disabled
                If Stat = Status.[On] Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_disabled_off_qvga
                ElseIf Stat = Status.Off Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_disabled_off_qvga
                ElseIf Stat = Status.TurningOff Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_disabled_off_qvga
                ElseIf Stat = Status.TurningOn Then
                    Image = My.Resources.ImagesOnOffSwitch.btn_disabled_on_qvga
                End If
            End If
        End If
        Me.Invalidate()
    End Sub

    ' paint surface
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        ' Draws at the origin with no scaling and relies on OnResize having fixed the control
        ' size.
        e.Graphics.DrawImage(Image, 0, 0)
    End Sub

    ' declare behavior when mouse is down
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' Disabled or transitional switches show no pressed feedback.
        If Me.Enabled = False Then
            Exit Sub
        End If

        If Me.CurrentStatus = Status.TurningOff Or Me.CurrentStatus = Status.TurningOn Then
            Exit Sub
        End If

        ' Only the pressed bitmap changes here; StatusValue stays put until the release, so a
        ' cancelled press leaves the state intact.
        If Common.ScreenIsVGA Then
            If Me.CurrentStatus = Status.[On] Then
                ' on-> pre-off
                Image = My.Resources.ImagesOnOffSwitch.btn_enabled_pressedon
            ElseIf Me.CurrentStatus = Status.Off Then
                ' off-> pre-on
                Image = My.Resources.ImagesOnOffSwitch.btn_enabled_pressedOff
            End If
        Else
            If Me.CurrentStatus = Status.[On] Then
                ' on-> pre-off
                Image = My.Resources.ImagesOnOffSwitch.btn_enabled_pressedon_qvga
            ElseIf Me.CurrentStatus = Status.Off Then
                ' off-> pre-on
                Image = My.Resources.ImagesOnOffSwitch.btn_enabled_pressedOff_qvga
            End If
        End If

        Me.Invalidate()
    End Sub

    ' declare behavior when mouse is up
    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        If Me.Enabled = False Then
            Exit Sub
        End If

        If Me.CurrentStatus = Status.TurningOff Or Me.CurrentStatus = Status.TurningOn Then
            Exit Sub
        End If

        '// check if the mouse was released within the client area
        ' A release outside the client rectangle cancels the press: the status stays and the
        ' normal bitmap is restored.
        If Me.ClientRectangle.Contains(e.X, e.Y) Then
            ' Toggling through the property fires StatusChanged, and the SetStatusCore call after
            ' it redraws with the new status in place of the pressed bitmap.
            If Me.CurrentStatus = Status.Off Then
                ' if mouse is in client area, status off
                Me.CurrentStatus = Status.[On]
            ElseIf Me.CurrentStatus = Status.[On] Then
                ' if mouse is in client area, status on
                Me.CurrentStatus = Status.Off
            End If
            SetStatusCore(StatusValue)
        Else
            SetStatusCore(StatusValue)
        End If
    End Sub
End Class
