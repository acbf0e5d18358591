''' <summary>The About box: the program's title, version and copyright from its assembly information.</summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The controls are built with the form's fields at fixed positions; the constructor adds them
    ''' to Controls.
    ''' </summary>
    Friend WithEvents lblTitolo As New Label With {.Location = New Point(12, 12), .AutoSize = True, .Font = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)}
    Friend WithEvents lblVersione As New Label With {.Location = New Point(12, 44), .AutoSize = True}
    Friend WithEvents lblCopyright As New Label With {.Location = New Point(12, 68), .AutoSize = True}
    ''' <summary>
    ''' With DialogResult set, clicking closes a form shown by ShowDialog without any click handler.
    ''' As AcceptButton it also answers Enter.
    ''' </summary>
    Friend WithEvents cmdOK As New Button With {.Text = "OK", .Location = New Point(257, 100), .DialogResult = DialogResult.OK}

    Public Sub New()
        Me.Text = "Informazioni su " & My.Application.Info.Title
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(344, 135)
        Me.AcceptButton = cmdOK
        Me.Controls.AddRange(New Control() {lblTitolo, lblVersione, lblCopyright, cmdOK})
        lblTitolo.Text = My.Application.Info.ProductName
        lblVersione.Text = "Versione " & My.Application.Info.Version.ToString()
        lblCopyright.Text = My.Application.Info.Copyright
    End Sub

End Class
