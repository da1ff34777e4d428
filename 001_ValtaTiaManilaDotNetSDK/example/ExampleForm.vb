Imports System.Drawing
Imports System.Windows.Forms
Imports ValtaTia.ManilaDotNetSDK

''' <summary>
''' Shows one list row of each kind. The button row advances the progress bar; the switch and
''' check-box rows write their new state into their second line.
''' </summary>
Public Class ExampleForm
    Inherits Form
    ''' <summary>
    ''' WithEvents lets the Handles clauses below bind to these rows' events.
    ''' </summary>
    Dim WithEvents OnOffRow As New ManilaPanelOnOffItem
    Dim WithEvents CheckRow As New ManilaPanelCheckBoxItem
    Dim WithEvents ButtonRow As New ManilaPanelButtonItem
    Dim Bar As New ManilaProgressBar

    Public Sub New()
        Me.Text = "Manila controls"
        Me.StartPosition = FormStartPosition.Manual
        ' The switch and check-box rows place their controls against the working-area width, so a
        ' form of that size keeps them in view.
        Me.ClientSize = Screen.PrimaryScreen.WorkingArea.Size
        Dim list As New KListControl.KListControl
        list.Dock = DockStyle.Fill
        list.BackColor = Color.White
        Me.Controls.Add(list)

        Dim icon As New Bitmap(24, 24)
        Graphics.FromImage(icon).Clear(Color.SteelBlue)
        Dim item As New ManilaPanelItem
        item.Image = icon
        item.MainText = "Panel item"
        item.SecondaryText = "An icon and two lines of text"
        list.AddItem(item)

        OnOffRow.MainText = "On/off switch"
        ' This shows the starting status; the StatusChanged handler rewrites the line after each
        ' toggle.
        OnOffRow.SecondaryText = OnOffRow.SwitchStatus.ToString()
        list.AddItem(OnOffRow)

        CheckRow.MainText = "Check box"
        CheckRow.SecondaryText = "Unchecked"
        list.AddItem(CheckRow)

        ButtonRow.ButtonText = "Advance"
        ' The button row centres a button half as wide as the form.
        ButtonRow.ButtonSize = New Size(Me.Width \ 2, 30)
        list.AddItem(ButtonRow)

        ' The location is an offset inside the fifth row, and it is kept across paints.
        Bar.Location = New Point(10, 20)
        Bar.Width = Me.Width - 20
        Dim host As New ManilaPanelGeneralControlHost
        host.HostedControl = Bar
        list.AddItem(host)
    End Sub

    Sub OnOffRow_StatusChanged(ByVal Status As ManilaOnOffSwitch.Status) Handles OnOffRow.StatusChanged
        OnOffRow.SecondaryText = Status.ToString()
    End Sub

    Sub CheckRow_StatusChanged(ByVal Checked As Boolean) Handles CheckRow.StatusChanged
        CheckRow.SecondaryText = If(Checked, "Checked", "Unchecked")
    End Sub

    Sub ButtonRow_OnClick() Handles ButtonRow.OnClick
        ' The value steps 0, 10, …, 100, and then (100 + 10) Mod 110 wraps it to 0, emptying the
        ' bar.
        Bar.ValueChange = (Bar.ValueChange + 10) Mod 110
    End Sub

    Shared Sub Main()
        Application.Run(New ExampleForm)
    End Sub
End Class
