' Decides whether the screen counts as VGA, using a shared mode that is either detected from the
' primary screen's working area or forced by callers through Resolution.
Option Explicit On 

Public Class Common
    Friend Shared ReadOnly Property ScreenIsVGA() As Boolean
        Get
            ' In automatic mode both working-area sides must exceed 400 pixels, so 480x536 gives
            ' True and 240x320 gives False.
            If res = ResolutionDefinition.Automatic Then
                If Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width > 400 And Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height > 400 Then
                    Return True
                Else
                    Return False
                End If
            ElseIf res = ResolutionDefinition.ForcedQVGA Then
                Return False
            ElseIf res = ResolutionDefinition.ForcedVGA Then
                Return True
            End If
        End Get
    End Property

    Enum ResolutionDefinition
        Automatic
        ForcedVGA
        ForcedQVGA
    End Enum

    ''' <summary>
    ''' Shared by every caller and starts as Automatic, so ScreenIsVGA measures the screen until
    ''' Resolution is set.
    ''' </summary>
    Private Shared res As ResolutionDefinition = ResolutionDefinition.Automatic

    Friend Shared ReadOnly Property ScreenWidth() As Integer
        Get
            Return Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width
        End Get
    End Property

    Friend Shared ReadOnly Property ScreenHeight() As Integer
        Get
            Return Windows.Forms.Screen.PrimaryScreen.WorkingArea.Height
        End Get
    End Property

    Public Shared Property Resolution() As ResolutionDefinition
        Get
            Return res
        End Get
        Set(ByVal Value As ResolutionDefinition)
            res = Value
        End Set
    End Property
End Class
