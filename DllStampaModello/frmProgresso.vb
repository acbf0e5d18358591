''' <summary>Small wait window shown while the pages are made.</summary>
Public Class frmProgresso
    Inherits Form

    Public Sub New()
        Controls.Add(New Label With {.Text = "Creazione PDF in corso, attendere...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
        Text = "Attendere"
        ClientSize = New Size(260, 70)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterScreen
        ' ControlBox False removes the title bar's close, minimize and maximize buttons, and
        ' ShowInTaskbar False keeps this wait window off the taskbar.
        ControlBox = False
        ShowInTaskbar = False
    End Sub
End Class
